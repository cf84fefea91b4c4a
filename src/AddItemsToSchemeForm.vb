' Lets a user search active, non-deleted products by any mix of group, brand, rack and keyword,
' shows each match with the names of its current discount schemes, and maps the ticked items into
' the scheme held in _schemeId. fetch_data checks the criteria and copies them into fields on the
' UI thread. BackgroundSearch_DoWork reads those fields to fill dtable3, and
' BackgroundSearch_RunWorkerCompleted binds dtable3 to ItemsGridView. LinkAdd_LinkClicked inserts
' the ticked rows in one transaction on the shared Conn, then calls fetch_data again so the
' listing shows the new mappings. flagadd turns a successful add into a DialogResult of OK when
' the form closes.
Imports System.ComponentModel
Imports System.Data.SqlServerCe

Public Class AddItemsToSchemeForm

    ''' <summary>
    ''' Read once per form instance; used by the shared Conn and by the short-lived connections
    ''' opened inside DoWork.
    ''' </summary>
    Private dbc As String = BillingData.GetConnectionString()
    ''' <summary>
    ''' Opened and closed both by DoWork and by LinkAdd_LinkClicked, so the two must not overlap;
    ''' LinkAdd_LinkClicked refuses to run while BackgroundSearch is busy.
    ''' </summary>
    Private Conn As New SqlCeConnection(dbc)
    Friend _statusText As String = String.Empty
    ''' <summary>
    ''' dtable holds the product rows of the last search, dtable2 the scheme rows of one product at
    ''' a time, and dtable3 the rows shown in the grid.
    ''' </summary>
    Private dtable As New DataTable
    Private dtable2 As New DataTable
    Private dtable3 As New DataTable
    ''' <summary>
    ''' keyword is copied from KeywordTextBox in fetch_data, so the worker thread reads the field
    ''' and never the control.
    ''' </summary>
    Private keyword As String = String.Empty, ProductId As String = String.Empty
    Private mrp As Decimal = 0D
    ''' <summary>
    ''' Set by FormClosing when the form is closed during a search, so RunWorkerCompleted closes the
    ''' form instead of showing results.
    ''' </summary>
    Private IsCancelAsync As Boolean = False
    ''' <summary>
    ''' groupname and brandname hold the ids returned by GetGroupIdByName and GetBrandIdByName, not
    ''' the typed names; LocationRack holds the rack text itself. An empty value means that filter
    ''' is not applied.
    ''' </summary>
    Private groupname As String = String.Empty, brandname As String = String.Empty, LocationRack As String = String.Empty
    Private flagselect As Boolean = False
    ''' <summary>
    ''' _schemeId is written as SchemeId for every inserted mapping; _existingSchemeText is matched
    ''' against each listed scheme name to skip items already shown under that scheme.
    ''' </summary>
    Friend _schemeId As String = String.Empty, _existingSchemeText As String = String.Empty
    ''' <summary>
    ''' flagadd becomes True after at least one insert and is read on closing; LinkClick remembers
    ''' whether SelectAll last ticked or cleared every row.
    ''' </summary>
    Private flagadd As Boolean = False, LinkClick As Boolean = False


    ''' <summary>
    ''' Fills the three lookup combos and defines dtable3's columns before any search can run; the
    ''' grid stays hidden and the no-records picture shows until the first search completes.
    ''' </summary>
    Private Sub frmmanagediscountitems_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Icon = Icon.ExtractAssociatedIcon(Application.ExecutablePath)
        Me.SuspendLayout()
        display_brand()
        display_group()
        display_rack()
        ' Must run only once per form, because adding a column name that already exists to a
        ' DataTable throws.
        setup_item_table()

        ItemsGridView.Visible = False
        LoadingPictureBox.Visible = False
        NoRecordsPictureBox.Visible = True
        Me.ResumeLayout()
    End Sub

    Private Sub setup_item_table()
        ' DoWork adds rows positionally as ItemId, ItemName, Remarks, so this column order must
        ' match the object array it builds.
        dtable3.Columns.Add("ItemId", GetType(String))
        dtable3.Columns.Add("ItemName", GetType(String))
        dtable3.Columns.Add("Remarks", GetType(String))
    End Sub

    Private Sub display_group()
        GroupComboBox.BeginUpdate()
        GroupComboBox.DataSource = BillingData.LoadLookupTable("group")
        GroupComboBox.ValueMember = "Id"
        GroupComboBox.DisplayMember = "GroupName"
        GroupComboBox.EndUpdate()
        ' Clearing Text after binding leaves no entry preselected; fetch_data treats empty text as
        ' "filter not used".
        GroupComboBox.Text = ""
    End Sub

    Private Sub display_brand()
        BrandComboBox.BeginUpdate()
        BrandComboBox.DataSource = BillingData.LoadLookupTable("brand")
        BrandComboBox.ValueMember = "Id"
        BrandComboBox.DisplayMember = "BrandName"
        BrandComboBox.EndUpdate()
        BrandComboBox.Text = ""
    End Sub

    Private Sub display_rack()
        RackComboBox.DataSource = BillingData.LoadLookupTable("rack")
        ' Rack uses LocationRack as both value and display because fetch_data filters on the
        ' combo's text directly, with no id lookup.
        RackComboBox.ValueMember = "LocationRack"
        RackComboBox.DisplayMember = "LocationRack"
        RackComboBox.Text = ""
    End Sub

    Private Sub BackgroundSearch_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundSearch.DoWork
        Dim Query As String = String.Empty

        If groupname = String.Empty And brandname = String.Empty And LocationRack = String.Empty Then
            If keyword = String.Empty Then
                Query = "Select ProductName, Id from ProductMaster where Deleted = 0 and Status = 1 Order By Id Asc"
            Else
                Query = "Select ProductName, Id from ProductMaster where Deleted = 0 and Status = 1 and (ProductName like @Keyword OR PrintName like @Keyword) Order By Id Asc"
            End If
        End If
        If Not groupname = String.Empty And brandname = String.Empty And LocationRack = String.Empty Then
            If keyword = String.Empty Then
                Query = "Select ProductName, Id from ProductMaster where GroupName = @GroupName and Deleted = 0 and Status = 1 Order By Id Asc"
            Else
                Query = "Select ProductName, Id from ProductMaster where GroupName = @GroupName and Deleted = 0 and Status = 1 and (ProductName like @Keyword OR PrintName like @Keyword) Order By Id Asc"
            End If
        End If
        If groupname = String.Empty And Not brandname = String.Empty And LocationRack = String.Empty Then
            If keyword = String.Empty Then
                Query = "Select ProductName, Id from ProductMaster where Brand = @Brand and Deleted = 0 and Status = 1 Order By Id Asc"
            Else
                Query = "Select ProductName, Id from ProductMaster where Brand = @Brand and Deleted = 0 and Status = 1 and (ProductName like @Keyword OR PrintName like @Keyword) Order By Id Asc"
            End If
        End If
        If groupname = String.Empty And brandname = String.Empty And Not LocationRack = String.Empty Then
            If keyword = String.Empty Then
                Query = "Select ProductName, Id from ProductMaster where LocationRack = @Rack and Deleted = 0 and Status = 1 Order By Id Asc"
            Else
                Query = "Select ProductName, Id from ProductMaster where LocationRack = @Rack and Deleted = 0 and Status = 1 and (ProductName like @Keyword OR PrintName like @Keyword) Order By Id Asc"
            End If
        End If
        If Not groupname = String.Empty And Not brandname = String.Empty And LocationRack = String.Empty Then
            If keyword = String.Empty Then
                Query = "Select ProductName, Id from ProductMaster where GroupName = @GroupName and Brand = @Brand and Deleted = 0 and Status = 1 Order By Id Asc"
            Else
                Query = "Select ProductName, Id from ProductMaster where GroupName = @GroupName and Brand = @Brand and Deleted = 0 and Status = 1 and (ProductName like @Keyword OR PrintName like @Keyword) Order By Id Asc"
            End If
        End If
        If Not groupname = String.Empty And brandname = String.Empty And Not LocationRack = String.Empty Then
            If keyword = String.Empty Then
                Query = "Select ProductName, Id from ProductMaster where GroupName = @GroupName and LocationRack = @Rack and Deleted = 0 and Status = 1 Order By Id Asc"
            Else
                Query = "Select ProductName, Id from ProductMaster where GroupName = @GroupName and LocationRack = @Rack and Deleted = 0 and Status = 1 and (ProductName like @Keyword OR PrintName like @Keyword) Order By Id Asc"
            End If
        End If
        If groupname = String.Empty And Not brandname = String.Empty And Not LocationRack = String.Empty Then
            If keyword = String.Empty Then
                Query = "Select ProductName, Id from ProductMaster where Brand = @Brand and LocationRack = @Rack and Deleted = 0 and Status = 1 Order By Id Asc"
            Else
                Query = "Select ProductName, Id from ProductMaster where Brand = @Brand and LocationRack = @Rack and Deleted = 0 and Status = 1 and (ProductName like @Keyword OR PrintName like @Keyword) Order By Id Asc"
            End If
        End If
        If Not groupname = String.Empty And Not brandname = String.Empty And Not LocationRack = String.Empty Then
            If keyword = String.Empty Then
                Query = "Select ProductName, Id from ProductMaster where GroupName = @GroupName and Brand = @Brand and LocationRack = @Rack and Deleted = 0 and Status = 1 Order By Id Asc"
            Else
                Query = "Select ProductName, Id from ProductMaster where GroupName = @GroupName and Brand = @Brand and LocationRack = @Rack and Deleted = 0 and Status = 1 and (ProductName like @Keyword OR PrintName like @Keyword) Order By Id Asc"
            End If
        End If

        Dim CurrentScheme As String
        ' Every parameter is added whichever query was chosen, so one block serves all eight
        ' variants. The keyword is wrapped for a contains-match: "soap" becomes "%soap%", matching
        ' ProductName or PrintName.
        Using Conn1 As New SqlCeConnection(dbc)
            Using Cmd As New SqlCeCommand(Query, Conn1)
                With Cmd
                    .Parameters.AddWithValue("Rack", LocationRack)
                    .Parameters.AddWithValue("GroupName", groupname)
                    .Parameters.AddWithValue("Brand", brandname)
                    .Parameters.AddWithValue("@Keyword", "%" & keyword & "%")
                End With
                Using Adapter As New SqlCeDataAdapter(Cmd)
                    dtable = New DataTable
                    Adapter.Fill(dtable)
                End Using
            End Using
        End Using

        ' dtable3 is cleared and refilled in place; fetch_data bound the grid to a copy
        ' beforehand, so the grid is not showing this table while the worker rewrites it.
        dtable3.Clear()
        CurrentScheme = String.Empty
        Query = String.Empty

        Conn.Open()

        ' Runs one scheme lookup per product, each on its own connection, joining the non-deleted
        ' schemes to this item's mappings.
        For Each item As DataRow In dtable.Rows()
            CurrentScheme = String.Empty
            Query = "Select SchemeName, EndDate from DiscountSchemes D, SchemeMappedItems S where D.Id = S.SchemeId and D.Deleted = 0 and S.ItemId = @ItemId"
            Using Conn2 As New SqlCeConnection(dbc)
                Using Cmd As New SqlCeCommand(Query, Conn2)
                    With Cmd
                        .Parameters.AddWithValue("ItemId", item("Id").ToString)
                    End With
                    Using Adapter As New SqlCeDataAdapter(Cmd)
                        dtable2 = New DataTable
                        Adapter.Fill(dtable2)
                    End Using
                End Using
            End Using

            ' A scheme is listed when it has no EndDate or ends after today; the comparison is
            ' strict, so a scheme ending today is left out.
            For Each dtitem As DataRow In dtable2.Rows
                If Not dtitem("EndDate") Is DBNull.Value Then
                    If CDate(dtitem("EndDate")) > Now.Date Then
                        CurrentScheme += dtitem("SchemeName").ToString & ", "
                    End If
                Else
                    CurrentScheme += dtitem("SchemeName").ToString & ", "
                End If
            Next
            ' Removes the trailing separator: "Summer, Festive, " trims to "Summer, Festive," and
            ' dropping the last character gives "Summer, Festive". An item with no current scheme
            ' keeps an empty Remarks.
            CurrentScheme = Trim(CurrentScheme)
            If CurrentScheme.EndsWith(",") Then
                CurrentScheme = CurrentScheme.Remove(CurrentScheme.Length - 1, 1)
            End If
            If CurrentScheme = String.Empty Then
                CurrentScheme = ""
            End If
            dtable3.Rows.Add(New Object() {item("Id").ToString, item("ProductName").ToString, CurrentScheme})
        Next
        Conn.Close()

    End Sub

    ''' <summary>
    ''' Runs on the UI thread after DoWork ends, whether or not anything was found.
    ''' </summary>
    Private Sub BackgroundSearch_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundSearch.RunWorkerCompleted

        ' A close requested during the search was cancelled by FormClosing; now that the worker
        ' has finished, IsBusy is False and this Close goes through.
        If IsCancelAsync Then
            Me.Close()
            IsCancelAsync = False
            Exit Sub
        End If
        LoadingPictureBox.Visible = False
        If dtable3.Rows.Count <= 0 Then
            NoRecordsPictureBox.Visible = True
            ItemsGridView.Visible = False
            SelectAllCheckBox.Visible = False
            SelectLinkLabel.Visible = False
            AddLinkLabel.Visible = False
        Else
            NoRecordsPictureBox.Visible = False
            ItemsGridView.Visible = True
            SelectAllCheckBox.Visible = True
            SelectLinkLabel.Visible = True
            AddLinkLabel.Visible = True
        End If
        ItemsGridView.RowTemplate.Height = 30
        ' Binds dtable3 itself again, replacing the copy shown while the search ran.
        ItemsGridView.DataSource = dtable3
        ItemsGridView.ClearSelection()
        ' Hides the column that LinkAdd_LinkClicked reads as the item id, Cells(3). Reordering the
        ' designer columns or dtable3's columns shifts the indexes 0, 2 and 3 used there.
        ItemsGridView.Columns(3).Visible = False
        ' Pairs with the RemoveHandler in fetch_data, so the checkbox reacts again only once
        ' results are bound.
        AddHandler SelectAllCheckBox.CheckedChanged, AddressOf chkselect_CheckedChanged
        ItemsGridView.Focus()
    End Sub

    ''' <summary>
    ''' Validates the criteria, stores them in fields for DoWork and starts the background search;
    ''' any early exit leaves the previous results on screen.
    ''' </summary>
    Private Sub fetch_data()

        ' At least one of group, brand, rack or keyword must be non-blank.
        If Trim(GroupComboBox.Text) = "" And Trim(BrandComboBox.Text) = "" And Trim(RackComboBox.Text) = "" And Trim(KeywordTextBox.Text) = "" Then
            MessageBox.Show("Enter valid search criteria", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        LocationRack = String.Empty
        If Not Trim(RackComboBox.Text) = "" Then
            LocationRack = Trim(RackComboBox.Text)
        End If

        groupname = String.Empty
        If Not Trim(GroupComboBox.Text) = "" Then
            groupname = BillingData.GetGroupIdByName(Trim(GroupComboBox.Text))
            ' For a String, comparing with Nothing in VB is true for Nothing and for "", so an
            ' unknown group name stops the search here.
            If groupname = Nothing Then
                MessageBox.Show("Select or enter valid group name", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If
        End If

        brandname = String.Empty
        If Not Trim(BrandComboBox.Text) = "" Then
            brandname = BillingData.GetBrandIdByName(Trim(BrandComboBox.Text))
            If brandname = Nothing Then
                MessageBox.Show("Select or enter valid brand name", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If
        End If

        If Not BackgroundSearch.IsBusy Then
            LoadingPictureBox.Visible = True
            NoRecordsPictureBox.Visible = False
            ' The grid is shown a copy so DoWork can clear and refill dtable3 without changing
            ' what is bound.
            ItemsGridView.DataSource = dtable3.Copy
            ItemsGridView.Visible = False
            If Not Trim(KeywordTextBox.Text) = "" Then
                keyword = Trim(KeywordTextBox.Text)
            Else
                keyword = String.Empty
            End If
            ' Detached until RunWorkerCompleted reattaches it, so the checkbox cannot drive
            ' SelectAll over a grid being reloaded.
            RemoveHandler SelectAllCheckBox.CheckedChanged, AddressOf chkselect_CheckedChanged
            BackgroundSearch.RunWorkerAsync()
        Else
            MessageBox.Show("Please wait....application busy in previous command!! Try Again", "Oops", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If

    End Sub

    Private Sub btnsearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SearchButton.Click
        fetch_data()
    End Sub

    Private Sub LinkSelect_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles SelectLinkLabel.LinkClicked
        ' Moving the current cell to column 2 ends any edit in the check column before SelectAll
        ' writes values.
        ItemsGridView.CurrentCell = ItemsGridView.Rows(ItemsGridView.CurrentCell.RowIndex).Cells(2)
        ItemsGridView.ClearSelection()

        ' SelectAll sets SelectAllCheckBox.Checked; with the handler attached, that change would
        ' call chkselect_CheckedChanged and SelectAll again, toggling straight back.
        RemoveHandler SelectAllCheckBox.CheckedChanged, AddressOf chkselect_CheckedChanged
        SelectAll()
        AddHandler SelectAllCheckBox.CheckedChanged, AddressOf chkselect_CheckedChanged

    End Sub

    ''' <summary>
    ''' Toggles on LinkClick rather than the checkbox state: the first call ticks every row and sets
    ''' LinkClick True, the next clears every row and sets it False. SelectAllCheckBox is kept in
    ''' step with the rows.
    ''' </summary>
    Private Sub SelectAll()
        Dim index As Integer = 0
        If LinkClick = False Then
            While index < ItemsGridView.RowCount
                ItemsGridView.Rows(index).Cells("SelectAll").Value = True
                index += 1
            End While
            LinkClick = True
            SelectAllCheckBox.Checked = True
        Else
            While index < ItemsGridView.RowCount
                ItemsGridView.Rows(index).Cells("SelectAll").Value = False
                index += 1
            End While
            SelectAllCheckBox.Checked = False
            LinkClick = False
        End If

    End Sub

    ''' <summary>
    ''' When the user clicks the checkbox, SelectAll sets Checked to the value it already has, which
    ''' raises no further event.
    ''' </summary>
    Private Sub chkselect_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles SelectAllCheckBox.CheckedChanged
        ItemsGridView.CurrentCell = ItemsGridView.Rows(ItemsGridView.CurrentCell.RowIndex).Cells(2)
        ItemsGridView.ClearSelection()
        SelectAll()
    End Sub

    ''' <summary>
    ''' Order of checks: no search running, the user has Add rights on discount schemes, and the
    ''' user confirms; only then is the transaction opened.
    ''' </summary>
    Private Sub LinkAdd_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles AddLinkLabel.LinkClicked

        If BackgroundSearch.IsBusy Then
            MessageBox.Show("Please wait....application busy in previous command!! Try Again", "Oops", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        If Not UserRights.IsAllowed("discount_schemes_master", "Add") Then
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        If MessageBox.Show(String.Format("Are you sure to add selected item(s) to scheme?", String.Empty), "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If

        ' Changing the current cell commits a checkbox the user just ticked, so the loop below
        ' reads its new value.
        ItemsGridView.CurrentCell = ItemsGridView.Rows(ItemsGridView.CurrentCell.RowIndex).Cells(2)
        ItemsGridView.ClearSelection()

        Dim ackrow As Integer = 0
        Conn.Open()
        Dim tranx As SqlCeTransaction = Conn.BeginTransaction
        Dim Query As String = String.Empty, SelectItemId As String = String.Empty

        For Each irow As DataGridViewRow In ItemsGridView.Rows
            ' Column 0 is the tick column; column 3 holds the item id hidden in
            ' RunWorkerCompleted.
            If Convert.ToBoolean(irow.Cells(0).Value) = True Then
                SelectItemId = irow.Cells(3).Value.ToString

                ' The displayed scheme listing is split at ", ". A row is skipped and not counted
                ' when one of its scheme names is _existingSchemeText.
                If Array.IndexOf(irow.Cells(2).Value.ToString.Split({", "}, StringSplitOptions.None), _existingSchemeText) < 0 Then
                    Query = "INSERT INTO SchemeMappedItems (SchemeId, ItemId) VALUES (@SchemeId, @ItemId)"
                    Using Cmd As New SqlCeCommand
                        With Cmd
                            .Transaction = tranx
                            .Connection = Conn
                            .CommandType = CommandType.Text
                            .CommandText = Query
                            .Parameters.AddWithValue("@SchemeId", _schemeId)
                            .Parameters.AddWithValue("@ItemId", SelectItemId)
                            ' If any insert fails, the rollback undoes every insert made earlier
                            ' in this batch, and the method returns without committing or
                            ' refreshing.
                            Try
                                .ExecuteNonQuery()
                                ackrow = ackrow + 1
                            Catch ex As Exception
                                Try
                                    tranx.Rollback()
                                Catch ex0 As Exception
                                    ' A failed rollback is logged under its own tag, separate from
                                    ' the tag used for the insert failure below.
                                    DatabaseLogging.LogEvent(ex0.ToString.Substring(0, 250), "Error", "Sch Item S 1 RB")
                                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                    Exit Sub
                                End Try
                                If Conn.State = ConnectionState.Open Then Conn.Close()
                                MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Sch Item S 1")
                                Exit Sub
                            End Try
                        End With
                    End Using
                End If
            End If
        Next

        ' Reached only when every insert succeeded; with no inserts it commits an empty
        ' transaction.
        tranx.Commit(CommitMode.Immediate)
        If Conn.State = ConnectionState.Open Then Conn.Close()

        ' ackrow is zero when no row was ticked or every ticked row already listed
        ' _existingSchemeText.
        If ackrow > 0 Then
            flagadd = True
            MessageBox.Show(ackrow & " selected item(s) added successfully to scheme!!", "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
            ' Re-runs the search with the current control values so Remarks shows the newly added
            ' scheme.
            fetch_data()
        Else
            MessageBox.Show("Oops!! Please select records first before executing this command.", "Success", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If

    End Sub

    Private Sub frmmanagediscountitems_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Escape closes the form and the key is marked handled.
        If e.KeyCode = Keys.Escape Then
            Me.Close()
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Closing while a search is running is cancelled and the form is disabled; RunWorkerCompleted
    ''' sees IsCancelAsync once the worker ends and closes the form then.
    ''' </summary>
    Private Sub frmmanagediscountitems_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If BackgroundSearch.IsBusy Then
            IsCancelAsync = True
            If BackgroundSearch.IsBusy Then
                BackgroundSearch.CancelAsync()
                e.Cancel = True
                Me.Enabled = False
            End If
        End If
    End Sub

    ''' <summary>
    ''' A caller showing this form modally gets DialogResult OK when at least one item was added
    ''' during the session.
    ''' </summary>
    Private Sub frmmanagediscountitems_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        If flagadd Then
            Me.DialogResult = Windows.Forms.DialogResult.OK
        End If
    End Sub
End Class
