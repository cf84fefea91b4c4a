' Builds a time-of-day favourites menu from a log of report menu clicks, and wires up several
' dashboard buttons, links and admin-mode menu icons. LogMenuClick records each report click with
' its three-hour slab. RefreshFavouriteMenu turns those records into at most ten entries in
' SecondContextMenu, keeping a ranking table per day and slab plus an in-memory cache.
' FavouriteItemClicked maps a chosen entry back to its report menu item through that cache and
' clicks it. The cache (_cacheTable), the current slab (_currentDaySlab) and the shared
' _connection are state these methods keep between calls.
Imports System.Management
Imports System.Runtime.InteropServices
Imports System.Security.AccessControl
Imports System.Security.Permissions
Imports DevExpress.XtraEditors
Imports DevExpress.XtraPdfViewer
Imports Newtonsoft.Json
Imports System.Xml.Serialization
Imports System.Data.SqlServerCe
Imports Microsoft.Reporting.WinForms
Imports <xmlns:ns="urn:schemas-microsoft-com:office:excel">

Partial Public Class DashboardForm
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Fills SecondContextMenu in one of three ways. If the slab is unchanged and the cache has
    ''' rows, it rebuilds from the cache. Otherwise it reads today's stored ranking for this slab.
    ''' If that is empty, it ranks recently logged clicks, stores the top ten as today's ranking and
    ''' shows them. The cache is cleared whenever the database is consulted.
    ''' </summary>
    Private Sub RefreshFavouriteMenu()
        Dim lCurrentHour As Integer
        Dim lCurrentSlide As String = String.Empty

        ' Hours 0–2 map to slab "1", 3–5 to "2", 6–8 to "3", 9–11 to "4", 12–14 to "5", 15–17 to
        ' "6", 18–20 to "7" and 21–23 to "8". LogMenuClick uses the same table, and the two must
        ' stay in step.
        lCurrentHour = Hour(Now)

        If lCurrentHour >= 0 And lCurrentHour <= 2 Then
            lCurrentSlide = "1"
        ElseIf lCurrentHour >= 3 And lCurrentHour <= 5 Then
            lCurrentSlide = "2"
        ElseIf lCurrentHour >= 6 And lCurrentHour <= 8 Then
            lCurrentSlide = "3"
        ElseIf lCurrentHour >= 9 And lCurrentHour <= 11 Then
            lCurrentSlide = "4"
        ElseIf lCurrentHour >= 12 And lCurrentHour <= 14 Then
            lCurrentSlide = "5"
        ElseIf lCurrentHour >= 15 And lCurrentHour <= 17 Then
            lCurrentSlide = "6"
        ElseIf lCurrentHour >= 18 And lCurrentHour <= 20 Then
            lCurrentSlide = "7"
        ElseIf lCurrentHour >= 21 And lCurrentHour <= 23 Then
            lCurrentSlide = "8"
        End If

        ' The menu is rebuilt from scratch on every call, so repeated calls don't pile up
        ' duplicate entries.
        SecondContextMenu.Items.Clear()

        ' Example: a call at 10:15 that reaches the database records slab "4" and fills the cache.
        ' A call at 11:40 is still slab "4" and reuses the cache, while a call at 12:05 moves to
        ' slab "5" and reloads from the database.
        If _currentDaySlab = lCurrentSlide AndAlso _cacheTable.Rows.Count > 0 Then
            ' Only cached links whose name matches a report menu item up to three levels deep
            ' (top-level, child, grandchild) are shown; an entry whose link name matches no item
            ' is left out.
            For Each lRow As DataRow In _cacheTable.Rows
                For Each ltvPt As ToolStripMenuItem In ReportToolStripMenuItem.DropDownItems
                    If lRow("LinkName").ToString = ltvPt.Name Then
                        SecondContextMenu.Items.Add(lRow("PageName").ToString)

                        Exit For
                    Else
                        If ltvPt.HasDropDownItems Then
                            For Each ltvCh As ToolStripMenuItem In ltvPt.DropDownItems
                                If lRow("LinkName").ToString = ltvCh.Name Then
                                    SecondContextMenu.Items.Add(lRow("PageName").ToString)

                                    Exit For
                                Else
                                    If ltvCh.HasDropDownItems Then
                                        For Each ltvGCh As ToolStripMenuItem In ltvCh.DropDownItems
                                            If lRow("LinkName").ToString = ltvGCh.Name Then
                                                SecondContextMenu.Items.Add(lRow("PageName").ToString)

                                                Exit For
                                            End If
                                        Next
                                    End If
                                End If
                            Next
                        End If
                    End If
                Next
            Next

            ' Items.Add with a string creates a ToolStripMenuItem, so each entry can be enumerated
            ' as one here and given a white background.
            For Each ltvmItem As ToolStripMenuItem In SecondContextMenu.Items
                ltvmItem.BackColor = Color.White
            Next
        Else
            ' Recording the slab before the queries means a later call in the same slab takes the
            ' cache path once the cache has rows.
            _currentDaySlab = lCurrentSlide

            ' AcceptChanges after Clear leaves the cached table with no pending row changes.
            _cacheTable.Clear()
            _cacheTable.AcceptChanges()

            ' TranDate is compared for equality with today's date. This matches because ranking
            ' rows are inserted with Now.Date (midnight), not with the current time.
            Dim lQuery As String = "SELECT * from FavouriteRanking where TranDate = @TranDate and DaySlab = @DaySlab and CreatedBy = @CreatedBy"
            Dim lFavTable As DataTable

            Using lConnection1 As New SqlCeConnection(_connectionString)
                Using lcmd As New SqlCeCommand(lQuery, lConnection1)
                    With lcmd
                        .Parameters.AddWithValue("@TranDate", Now.Date)
                        .Parameters.AddWithValue("@DaySlab", lCurrentSlide)
                        .Parameters.AddWithValue("@CreatedBy", Defaults.CompanyName)
                    End With

                    Using ladpt As New SqlCeDataAdapter(lcmd)
                        lFavTable = New DataTable

                        ladpt.Fill(lFavTable)
                    End Using
                End Using
            End Using

            ' A non-empty ranking is shown in the order the query returns it, filtered against the
            ' report menu tree the same way as the cache path, and each shown entry is added to
            ' the cache.
            If lFavTable.Rows.Count > 0 Then
                For Each lRow As DataRow In lFavTable.Rows
                    For Each ltvPt As ToolStripMenuItem In ReportToolStripMenuItem.DropDownItems
                        If lRow("LinkName").ToString = ltvPt.Name Then
                            SecondContextMenu.Items.Add(lRow("PageName").ToString)
                            ' Rows.Add takes values in column order, so _cacheTable's first two
                            ' columns receive LinkName and PageName; FavouriteItemClicked reads
                            ' them back by those names.
                            _cacheTable.Rows.Add(lRow("LinkName").ToString, lRow("PageName").ToString)

                            Exit For
                        Else
                            If ltvPt.HasDropDownItems Then
                                For Each ltvCh As ToolStripMenuItem In ltvPt.DropDownItems
                                    If lRow("LinkName").ToString = ltvCh.Name Then
                                        SecondContextMenu.Items.Add(lRow("PageName").ToString)
                                        _cacheTable.Rows.Add(lRow("LinkName").ToString, lRow("PageName").ToString)

                                        Exit For
                                    Else
                                        If ltvCh.HasDropDownItems Then
                                            For Each ltvGCh As ToolStripMenuItem In ltvCh.DropDownItems
                                                If lRow("LinkName").ToString = ltvGCh.Name Then
                                                    SecondContextMenu.Items.Add(lRow("PageName").ToString)
                                                    _cacheTable.Rows.Add(lRow("LinkName").ToString, lRow("PageName").ToString)

                                                    Exit For
                                                End If
                                            Next
                                        End If
                                    End If
                                Next
                            End If
                        End If
                    Next
                Next

                For Each ltvmItem As ToolStripMenuItem In SecondContextMenu.Items
                    ltvmItem.BackColor = Color.White
                Next
            Else
                Dim lFavLogTable As New DataTable
                ' No ranking exists for today and this slab, so one is computed from the click
                ' log. This log query doesn't filter by slab, so clicks from all times of day
                ' count.
                lQuery = "SELECT * from FavouriteLogs where TranDate > @TranDate and CreatedBy = @CreatedBy"

                Using lConnection2 As New SqlCeConnection(_connectionString)
                    Using lcmd2 As New SqlCeCommand(lQuery, lConnection2)
                        With lcmd2
                            ' The cutoff is the start of the day eight days ago, and the
                            ' comparison is strict. On the 15th, logs stamped after midnight at
                            ' the start of the 7th are counted.
                            .Parameters.AddWithValue("@TranDate", Now.Date.AddDays(-8))
                            .Parameters.AddWithValue("@DaySlab", lCurrentSlide)
                            .Parameters.AddWithValue("@CreatedBy", Defaults.CompanyName)
                        End With

                        Using ladpt2 As New SqlCeDataAdapter(lcmd2)
                            ladpt2.Fill(lFavLogTable)
                        End Using
                    End Using
                End Using

                ' _linkFrequencies maps each link name to its row index in lT, so a repeat click
                ' increments that row instead of adding another.
                _linkFrequencies.Clear()
                Dim lSearchIndex As Integer = 0

                Dim lT As New DataTable
                lT.Columns.Add("LinkName", GetType(String))
                lT.Columns.Add("PageName", GetType(String))
                lT.Columns.Add("Freq", GetType(Integer))

                ' Example: logs A, B, A give row A (Freq 2) at index 0 and row B (Freq 1) at index
                ' 1, with the map holding A→0 and B→1.
                For Each lRow As DataRow In lFavLogTable.Rows
                    If _linkFrequencies.ContainsKey(lRow("LinkName").ToString) Then
                        lSearchIndex = CInt(_linkFrequencies(lRow("LinkName").ToString))
                    Else
                        lSearchIndex = -1
                    End If

                    ' -1 marks a link name not yet seen. A new row starts at Freq 1, and its
                    ' index, Rows.Count - 1, is recorded in the map.
                    If lSearchIndex < 0 Then
                        lT.Rows.Add(lRow("LinkName").ToString, lRow("PageName").ToString, 1)

                        _linkFrequencies.Add(lRow("LinkName").ToString, (lT.Rows.Count - 1))
                    Else
                        ' Val reads the stored count back as a number before one is added.
                        lT.Rows(lSearchIndex)("Freq") = (Val(lT.Rows(lSearchIndex)("Freq")) + 1)
                    End If
                Next

                ' Only the default view is sorted; the later loops read lT.DefaultView, so they
                ' see rows by descending frequency.
                lT.DefaultView.Sort = "Freq DESC"

                ' BeginTransaction requires _connection to be open, as in LogMenuClick.
                If _connection.State = ConnectionState.Closed Then _connection.Open()
                ' The delete and all inserts run in one transaction on the shared _connection.
                ' Either the whole new ranking is committed, or a failed command is rolled back,
                ' leaving the old ranking in place. In that case the method returns with the menu
                ' and cache still empty.
                Dim lTran = _connection.BeginTransaction
                Dim lUpdateQuery As String = String.Empty

                ' Every ranking row for this CreatedBy value is removed, across all dates and
                ' slabs, so after a commit the table holds only the ranking just computed for it.
                lUpdateQuery = "Delete from FavouriteRanking where CreatedBy = @CreatedBy"

                Using cmd1 As SqlCeCommand = New SqlCeCommand()
                    cmd1.Transaction = lTran
                    cmd1.Connection = _connection
                    cmd1.CommandType = CommandType.Text
                    cmd1.CommandText = lUpdateQuery

                    cmd1.Parameters.AddWithValue("@CreatedBy", Defaults.CompanyName)

                    Try
                        cmd1.ExecuteNonQuery()
                    Catch ex As Exception
                        Try
                            lTran.Rollback()
                        Catch ex1 As Exception
                        End Try

                        Exit Sub
                    End Try
                End Using

                ' lCntr counts down the sorted view and stops after the ten most frequent links;
                ' with fewer distinct links, all of them are stored.
                Dim lCntr As Integer = 1
                lUpdateQuery = "INSERT INTO FavouriteRanking (LinkName, PageName, TranDate, DaySlab, CreatedBy) VALUES (@LinkName, @PageName, @TranDate, @DaySlab, @CreatedBy)"

                For Each lRowView As DataRowView In lT.DefaultView
                    If lCntr > 10 Then Exit For

                    Using cmd1 As SqlCeCommand = New SqlCeCommand()
                        cmd1.Transaction = lTran
                        cmd1.Connection = _connection
                        cmd1.CommandType = CommandType.Text
                        cmd1.CommandText = lUpdateQuery

                        With cmd1
                            .Parameters.AddWithValue("@LinkName", lRowView("LinkName").ToString)
                            .Parameters.AddWithValue("@PageName", lRowView("PageName").ToString)
                            .Parameters.AddWithValue("@DaySlab", lCurrentSlide)
                            ' TranDate is stored as today's date with no time, so the equality
                            ' lookup above finds it on later calls the same day.
                            .Parameters.Add("@TranDate", SqlDbType.DateTime).Value = Now.Date
                            .Parameters.AddWithValue("@CreatedBy", Defaults.CompanyName)
                        End With

                        Try
                            cmd1.ExecuteNonQuery()
                        Catch ex As Exception
                            Try
                                lTran.Rollback()
                            Catch ex1 As Exception
                            End Try

                            Exit Sub
                        End Try
                    End Using

                    lCntr = lCntr + 1
                Next

                ' CommitMode.Immediate makes SQL Server Compact flush the commit to the database
                ' file at once instead of on a later background flush.
                lTran.Commit(CommitMode.Immediate)

                lCntr = 1
                ' The same top ten are then shown and cached. Unlike the other two paths, these
                ' entries are not checked against the report menu tree.
                For Each lRowView As DataRowView In lT.DefaultView
                    If lCntr > 10 Then Exit For

                    SecondContextMenu.Items.Add(lRowView("PageName").ToString)
                    _cacheTable.Rows.Add(lRowView("LinkName").ToString, lRowView("PageName").ToString)

                    lCntr = lCntr + 1
                Next

                For Each ltvmItem As ToolStripMenuItem In SecondContextMenu.Items
                    ltvmItem.BackColor = Color.White
                Next
            End If
        End If
    End Sub

    ''' <summary>
    ''' Returns the label stored as PageName for a clicked link: a fixed title for each listed link
    ''' name, and the item's own text otherwise. Distinct labels matter because FavouriteItemClicked
    ''' finds a link by PageName and takes the first match.
    ''' </summary>
    Public Function GetPageTitle(lLinkName As String, lPageName As String) As String
        Dim lLinkLabel As String = String.Empty

        Select Case lLinkName
            Case "CompatibleExpenseToolStripMenuItem1"
                lLinkLabel = "Compatible GST Expenses"
            Case "CompatiblePurchaseToolStripMenuItem2"
                lLinkLabel = "Compatible GST Purchases"
            Case "CompatibleSaleToolStripMenuItem1"
                lLinkLabel = "Compatible GST Sales"
            Case "PaymentHistoryToolStripMenuItem1"
                lLinkLabel = "Customer Payment History"
            Case "AmountDueToolStripMenuItem"
                lLinkLabel = "Customer Amount Due"
            Case "ClientAccountBalancesToolStripMenuItem"
                lLinkLabel = "Customer Account Balances"
            Case "SupplierAccountToolStripMenuItem"
                lLinkLabel = "Supplier Account Balances"
            Case "PaymentHistoryToolStripMenuItem"
                lLinkLabel = "Supplier Payment History"
            Case "PaymentHistoryToolStripMenuItem2"
                lLinkLabel = "Staff Payment History"
            Case Else
                lLinkLabel = lPageName
        End Select

        Return lLinkLabel
    End Function

    ''' <summary>
    ''' Appends one FavouriteLogs row for a clicked report menu item, holding its name, its title,
    ''' the current time and the current slab. These rows are what RefreshFavouriteMenu ranks when
    ''' no ranking exists for the day and slab.
    ''' </summary>
    Private Sub LogMenuClick(lItem As ToolStripMenuItem)
        ' The title, not necessarily the raw caption, is logged, so the favourites menu later
        ' shows the label GetPageTitle chose.
        Dim lPageName As String = GetPageTitle(lItem.Name, lItem.Text)
        Dim lLinkName As String = lItem.Name
        Dim lCurrentSlide As String = String.Empty
        Dim lCurrentHour As Integer = Hour(Now)

        If lCurrentHour >= 0 And lCurrentHour <= 2 Then
            lCurrentSlide = "1"
        ElseIf lCurrentHour >= 3 And lCurrentHour <= 5 Then
            lCurrentSlide = "2"
        ElseIf lCurrentHour >= 6 And lCurrentHour <= 8 Then
            lCurrentSlide = "3"
        ElseIf lCurrentHour >= 9 And lCurrentHour <= 11 Then
            lCurrentSlide = "4"
        ElseIf lCurrentHour >= 12 And lCurrentHour <= 14 Then
            lCurrentSlide = "5"
        ElseIf lCurrentHour >= 15 And lCurrentHour <= 17 Then
            lCurrentSlide = "6"
        ElseIf lCurrentHour >= 18 And lCurrentHour <= 20 Then
            lCurrentSlide = "7"
        ElseIf lCurrentHour >= 21 And lCurrentHour <= 23 Then
            lCurrentSlide = "8"
        End If

        If lCurrentSlide <> String.Empty Then
            If _connection.State = ConnectionState.Closed Then _connection.Open()
            Dim lTran = _connection.BeginTransaction
            Dim lUpdateQuery As String = String.Empty

            lUpdateQuery = "INSERT INTO FavouriteLogs (LinkName, PageName, TranDate, DaySlab, CreatedBy) VALUES (@LinkName, @PageName, @TranDate, @DaySlab, @CreatedBy)"

            Using cmd1 As SqlCeCommand = New SqlCeCommand()
                cmd1.Transaction = lTran
                cmd1.Connection = _connection
                cmd1.CommandType = CommandType.Text
                cmd1.CommandText = lUpdateQuery

                With cmd1
                    .Parameters.AddWithValue("@LinkName", lLinkName)
                    .Parameters.AddWithValue("@PageName", lPageName)
                    .Parameters.AddWithValue("@DaySlab", lCurrentSlide)
                    ' Unlike the ranking, the log keeps the full time, which the strict date
                    ' cutoff in RefreshFavouriteMenu compares against.
                    .Parameters.Add("@TranDate", SqlDbType.DateTime).Value = Now
                    .Parameters.AddWithValue("@CreatedBy", Defaults.CompanyName)
                End With

                ' If the insert fails, the transaction is rolled back and the click is not logged;
                ' any exception from Rollback itself is also swallowed.
                Try
                    cmd1.ExecuteNonQuery()
                Catch ex As Exception
                    Try
                        lTran.Rollback()
                    Catch ex1 As Exception
                    End Try

                    Exit Sub
                End Try
            End Using

            ' Committing with CommitMode.Immediate writes the log row through to the file at once.
            lTran.Commit(CommitMode.Immediate)
        End If
    End Sub

    ''' <summary>
    ''' Opens the report behind a favourites entry. The entry's caption is looked up as PageName in
    ''' _cacheTable to get its LinkName, then the report menu tree is searched to three levels for
    ''' an item of that name.
    ''' </summary>
    Private Sub FavouriteItemClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles SecondContextMenu.ItemClicked
        Dim lLinkName As String = String.Empty
        ' Single quotes are doubled for the DataTable filter syntax, so a caption such as Owner's
        ' Sales becomes the filter PageName = 'Owner''s Sales'.
        Dim drMatches As DataRow = _cacheTable.Select("PageName = '" + Replace(e.ClickedItem.Text, "'", "''") + "'").FirstOrDefault()

        ' With no cache match, lLinkName stays empty.
        If Not drMatches Is Nothing Then
            lLinkName = drMatches("LinkName").ToString
        End If

        For Each ltvPt As ToolStripMenuItem In ReportToolStripMenuItem.DropDownItems
            If lLinkName = ltvPt.Name Then
                ' PerformClick raises the menu item's Click event, so the report opens just as if
                ' it were chosen from the menu.
                ltvPt.PerformClick()

                Exit For
            Else
                If ltvPt.HasDropDownItems Then
                    For Each ltvCh As ToolStripMenuItem In ltvPt.DropDownItems
                        If lLinkName = ltvCh.Name Then
                            ltvCh.PerformClick()

                            Exit For
                        Else
                            If ltvCh.HasDropDownItems Then
                                For Each ltvGCh As ToolStripMenuItem In ltvCh.DropDownItems
                                    If lLinkName = ltvGCh.Name Then
                                        ltvGCh.PerformClick()

                                        Exit For
                                    End If
                                Next
                            End If
                        End If
                    Next
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' Opens the web address in the default browser through the shell.
    ''' </summary>
    Private Sub VisitYoutubeClick(sender As Object, e As EventArgs) Handles FirstButton.Click
        System.Diagnostics.Process.Start("https://www.youtube.com/examplevendor")
    End Sub

    Private Sub OpenPricingClick(sender As Object, e As EventArgs) Handles ThirdButton.Click
        System.Diagnostics.Process.Start("https://vendor.example/pricing/")
    End Sub

    ''' <summary>
    ''' Shows SharingConsoleForm2 as a modal dialog.
    ''' </summary>
    Private Sub OpenHelpClick(sender As Object, e As EventArgs)
        Dim objSFrm As SharingConsoleForm2
        objSFrm = New SharingConsoleForm2()
        objSFrm.ShowDialog()
    End Sub

    ''' <summary>
    ''' Builds the payment page address with AppId and a fixed type value as query-string parameters
    ''' and opens it through the shell.
    ''' </summary>
    Private Sub OnPaymentLinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles FirstLinkLabel.LinkClicked
        System.Diagnostics.Process.Start("https://www.vendor.example/directpay/processpayrequest.aspx?atoken=" + AppId + "&type=" + "CL")
    End Sub

    Private Sub OnFormPaint(sender As Object, e As PaintEventArgs)
    End Sub

    Private Sub OnFormLoad2(sender As Object, e As EventArgs)
    End Sub

    ''' <summary>
    ''' In admin mode, marks a fixed set of menu items with the gray lock icon. Five more are marked
    ''' only when AccessControl.IsRoleValid rejects their role name. Outside admin mode no icon is
    ''' changed.
    ''' </summary>
    Private Sub ApplyMenuIcons()
        If AccessControl.IsAdminMode = True Then
            MenuItem092.Image = ImageResources.IconLockGray16
            MenuItem082.Image = ImageResources.IconLockGray16
            MenuItem072.Image = ImageResources.IconLockGray16
            MenuItem242.Image = ImageResources.IconLockGray16
            NineteenthMenuItem2.Image = ImageResources.IconLockGray16
            MenuItem342.Image = ImageResources.IconLockGray16
            MenuItem352.Image = ImageResources.IconLockGray16

            ' Items guarded by a role check keep their existing icon when the role is valid.
            If Not AccessControl.IsRoleValid("sale.order") Then
                MenuItem312.Image = ImageResources.IconLockGray16
            End If

            If Not AccessControl.IsRoleValid("delivery.note") Then
                MenuItem292.Image = ImageResources.IconLockGray16
            End If

            If Not AccessControl.IsRoleValid("proforma.invoice") Then
                MenuItem302.Image = ImageResources.IconLockGray16
            End If

            MenuItem56.Image = ImageResources.IconLockGray16
            MenuItem55.Image = ImageResources.IconLockGray16

            If Not AccessControl.IsRoleValid("purchase.order") Then
                MenuItem53.Image = ImageResources.IconLockGray16
            End If

            MenuItem232.Image = ImageResources.IconLockGray16
            SeventhMenuItem2.Image = ImageResources.IconLockGray16
            EighthMenuItem2.Image = ImageResources.IconLockGray16

            MenuItem172.Image = ImageResources.IconLockGray16
            MenuItem182.Image = ImageResources.IconLockGray16

            ProfitLossSummaryMenuItem.Image = ImageResources.IconLockGray16

            TwentyNinthMenuItem.Image = ImageResources.IconLockGray16
            ThirtiethMenuItem.Image = ImageResources.IconLockGray16

            FastMovingMenuItem.Image = ImageResources.IconLockGray16
            NotMovingMenuItem.Image = ImageResources.IconLockGray16

            FirstMenuItem.Image = ImageResources.IconLockGray16
            FourteenthMenuItem.Image = ImageResources.IconLockGray16
            StockSaleProfitMenuItem.Image = ImageResources.IconLockGray16
            FifteenthMenuItem.Image = ImageResources.IconLockGray16
            SixthMenuItem.Image = ImageResources.IconLockGray16
            FourthMenuItem.Image = ImageResources.IconLockGray16
            FifthMenuItem.Image = ImageResources.IconLockGray16
            TenthMenuItem.Image = ImageResources.IconLockGray16
            SeventhMenuItem.Image = ImageResources.IconLockGray16
            EighthMenuItem.Image = ImageResources.IconLockGray16
            NinthMenuItem.Image = ImageResources.IconLockGray16

            If Not AccessControl.IsRoleValid("recurring.invoice") Then
                TwentyFifthMenuItem.Image = ImageResources.IconLockGray16
            End If

            MenuItem112.Image = ImageResources.IconLockGray16
            MenuItem122.Image = ImageResources.IconLockGray16

            MenuItem07.Image = ImageResources.IconLockGray16
            MenuItem03.Image = ImageResources.IconLockGray16

            TwentyFourthMenuItem.Image = ImageResources.IconLockGray16
            TwentySeventhMenuItem.Image = ImageResources.IconLockGray16
        End If
    End Sub

    ''' <summary>
    ''' Holds one link-name and page-name pair. Both properties are Friend, so only code in the same
    ''' assembly can read or set them.
    ''' </summary>
    Public Class PagePair
        Private _linkName As String
        Private _pageName As String

        Public Sub New()

        End Sub

        Friend Property LinkName As String
            Get
                Return _linkName
            End Get
            Set(value As String)
                _linkName = value
            End Set
        End Property

        Friend Property PageName As String
            Get
                Return _pageName
            End Get
            Set(value As String)
                _pageName = value
            End Set
        End Property
    End Class

    Partial Public Class AmountSummary
        ''' <summary>
        ''' Holds a display name with debit and credit totals kept as Decimal.
        ''' </summary>
        Private _displayName As String
        Private _debitTotal As Decimal
        Private _creditTotal As Decimal
    End Class

    ''' <summary>
    ''' Re-runs RefreshInvoiceSummary on demand.
    ''' </summary>
    Private Sub OnReloadClick(sender As Object, e As EventArgs) Handles RefreshQuickInfoButton.Click
        RefreshInvoiceSummary()
    End Sub

    ''' <summary>
    ''' Moves focus to the refresh button after the search type changes, so the next key press goes
    ''' to that button.
    ''' </summary>
    Private Sub FocusRefreshQuickInfoButton(sender As Object, e As EventArgs) Handles QuickInfoSearchTypeComboBox.SelectedIndexChanged
        RefreshQuickInfoButton.Focus()
    End Sub

    ''' <summary>
    ''' In admin mode, reads the welcome.pack row from LiteFeatures. When that pack is neither
    ''' active nor past its expiry date, it reveals SharingButton and shows SharingConsoleForm2
    ''' modally.
    ''' </summary>
    Private Sub ShowWelcomePackIfNeeded()
        If AccessControl.IsAdminMode = True Then

            Dim lCheck As Boolean = True
            Dim lCheckExpired As Boolean = False
            ' lCheck starts True, so when no welcome.pack row exists nothing is shown.
            Dim lQuery As String = "Select * from LiteFeatures where PackName = 'welcome.pack'"

            Using lConnection1 As New SqlCeConnection(_connectionString)
                Using cmd As SqlCeCommand = New SqlCeCommand(lQuery, lConnection1)
                    lConnection1.Open()

                    Using lReader As SqlCeDataReader = cmd.ExecuteReader()
                        ' Only the first matching row is read.
                        If lReader.Read Then
                            ' A null IsActive counts as not active.
                            If Not lReader("IsActive") Is DBNull.Value Then
                                If CBool(lReader("IsActive")) = True Then
                                    lCheck = True
                                Else
                                    lCheck = False
                                End If
                            Else
                                lCheck = False
                            End If

                            ' A null ExpiryDate never counts as expired. A date earlier than today
                            ' does, while a pack expiring today is not yet expired.
                            If Not lReader("ExpiryDate") Is DBNull.Value Then
                                If CDate(lReader("ExpiryDate")) < Now.Date Then
                                    lCheckExpired = True
                                End If
                            End If
                        End If
                    End Using
                End Using
            End Using

            ' Example: IsActive False with a null ExpiryDate shows the dialog. IsActive False with
            ' yesterday's ExpiryDate does not, and IsActive True never does.
            If lCheck = False And lCheckExpired = False Then
                SharingButton.Visible = True

                Dim objSFrm As SharingConsoleForm2
                objSFrm = New SharingConsoleForm2()
                objSFrm.ShowDialog()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Shows UpgradeOptionsForm as a modal dialog.
    ''' </summary>
    Private Sub OpenReportClick(sender As Object, e As EventArgs)
        Dim objSFrm As UpgradeOptionsForm
        objSFrm = New UpgradeOptionsForm()
        objSFrm.ShowDialog()
    End Sub

    ''' <summary>
    ''' The button re-runs the same check, so it opens the dialog only while the pack is still
    ''' inactive and unexpired.
    ''' </summary>
    Private Sub OnShowWelcomeClick(sender As Object, e As EventArgs) Handles SharingButton.Click
        ShowWelcomePackIfNeeded()
    End Sub

    ''' <summary>
    ''' Shows UpgradeOptionsForm as a modal dialog, the same as OpenReportClick.
    ''' </summary>
    Private Sub OpenReportAltClick(sender As Object, e As EventArgs)
        Dim objSFrm As UpgradeOptionsForm
        objSFrm = New UpgradeOptionsForm()
        objSFrm.ShowDialog()
    End Sub
End Class
