' Lists customer records from the ClientRegister table in a grid, filtered by keyword, status,
' balance sign and a row limit, and lets the user open, enable, disable, soft-delete or export
' them. A load starts in backgroundiflreload, which copies the keyword and status into fields and
' starts LoadGridWorker. DoWork builds and runs the query off the UI thread and adds a Balance
' column. RunWorkerCompleted binds the table and fills the count and total labels. Bulk actions
' walk the checkbox column 0, take the id from cell 1, commit each record in its own transaction
' and then reload. The form trades values with DashboardForm through shared fields (CallerForm,
' DocumentType, DocumentNumber, SelectedId, ApprovalCode), and it clears the one-shot fields once
' it has read them.
Imports System.ComponentModel
Imports System.Data.SqlServerCe
Imports System.Globalization
Imports System.IO

Public Class SearchCustomersForm
    ''' <summary>
    ''' The connection string is read once, when the form is created, and every query below opens a
    ''' new connection with it.
    ''' </summary>
    Dim localconn As String = BillingData.GetConnectionString()
    ''' <summary>
    ''' DoWork fills this table on the worker thread, and the UI thread reads it in the completion
    ''' handler, in cell formatting and in export. Each load replaces it with a new instance, and it
    ''' stays Nothing until the first load.
    ''' </summary>
    Dim clientTable As DataTable
    ''' <summary>
    ''' Holds the ClientId of the last clicked row (cell 1), which View details and the single-row
    ''' delete use. Add clears it.
    ''' </summary>
    Dim classid As String = String.Empty
    Dim searchmethod As String = "Normal"
    ''' <summary>
    ''' FormClosing sets this when it has to cancel a close because a worker is still running. The
    ''' completion handler sees it and finishes the close instead of binding results.
    ''' </summary>
    Dim closeRequested As Boolean = False
    ''' <summary>
    ''' A trimmed copy of the keyword, taken on the UI thread so that DoWork never reads controls.
    ''' When it is empty, no keyword filter applies and the row limit is used.
    ''' </summary>
    Dim fullname As String = String.Empty
    ''' <summary>
    ''' Holds "PoS" when the caller handed that value over through CallerForm. It hides Add and
    ''' passes "PoS" on to the account form.
    ''' </summary>
    Dim searchtype As String = String.Empty
    ''' <summary>
    ''' A copy of the status filter item. "Active" and "Not Active" filter in SQL, while "Positive
    ''' Balance" and "Negative Balance" filter after balances are computed. Any other value,
    ''' including Nothing, shows every status.
    ''' </summary>
    Dim status As String = String.Empty
    ''' <summary>
    ''' The row limit as text, spliced into SELECT TOP. "0" means no limit. Only the fixed strings
    ''' in RecordLimitComboBox_SelectedIndexChanged are assigned to it, and keyword searches ignore
    ''' it.
    ''' </summary>
    Dim recordcount As String = "100"
    ''' <summary>
    ''' Tracks whether selectme last checked every row, so the next call knows whether to check all
    ''' rows or uncheck them.
    ''' </summary>
    Dim SelectAll As Boolean = False
    ''' <summary>
    ''' DeleteData is a Sub, so it reports its result here. The flag is reset at the start of each
    ''' call and set only after a commit, and the bulk delete counts rows with it.
    ''' </summary>
    Dim lastDeleteDone As Boolean = False

    Private Sub SearchCustomersForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Icon = Icon.ExtractAssociatedIcon(Application.ExecutablePath)

        ' The View permission is checked before anything else. Exit Sub after Close keeps the rest
        ' of Load from running on a form that is closing.
        If (UserRights.IsAllowed("customer", "View") = False) Then
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert",
                               MessageBoxButtons.OK,
                               MessageBoxIcon.Warning)
            Me.Close()
            Exit Sub
        End If
        MessagePanel.Visible = False
        ' CallerForm is a one-shot handoff. It is copied and then cleared, so a later opening of
        ' any form does not see a stale caller.
        If (DashboardForm.CallerForm <> String.Empty) Then
            searchtype = DashboardForm.CallerForm
            DashboardForm.CallerForm = String.Empty

        End If

        ' In PoS mode new customers can't be added from here. The form is shrunk to 660 and
        ' re-centred because its height changed after positioning.
        If searchtype = "PoS" Then
            AddButton.Visible = False
            Me.Height = 660
            Me.CenterToScreen()
        End If

        ' Setting the index raises RecordLimitComboBox_SelectedIndexChanged, so recordcount
        ' matches the item shown.
        RecordLimitComboBox.SelectedIndex = 0
        ' A dashboard search fills in the keyword, clears the handoff fields and loads at once.
        ' The status combo index is not set on this path, so a Nothing status falls to the Case
        ' Else branches in DoWork, which do not filter on status.
        If DashboardForm.DocumentType = "Dashboard Search" Then
            If DashboardForm.DocumentNumber <> String.Empty Then
                KeywordTextBox.Text = DashboardForm.DocumentNumber
                DashboardForm.DocumentType = String.Empty
                DashboardForm.DocumentNumber = String.Empty
                searchmethod = "Search"
                backgroundiflreload()
            End If
        Else
            ' If the index actually changes, StatusFilterComboBox_SelectedIndexChanged runs, and
            ' that starts the first load.
            StatusFilterComboBox.SelectedIndex = 0
        End If

    End Sub

    Private Sub backgroundiflreload()
        ' Only one load runs at a time. A second request gets a message and is not queued.
        If LoadGridWorker.IsBusy <> True Then
            ' Control values are copied into fields here, on the UI thread, because DoWork runs on
            ' a pool thread and reads only these fields.
            fullname = Trim(KeywordTextBox.Text)
            status = StatusFilterComboBox.SelectedItem
            ' The checkbox handler is detached before unchecking, so selectme does not run and
            ' toggle rows. SelectAll is reset so that the next selectme checks every row.
            ' RunWorkerCompleted re-attaches the handler.
            RemoveHandler SelectAllCheckBox.CheckedChanged, AddressOf SelectAllCheckBox_CheckedChanged
            SelectAllCheckBox.Checked = False
            SelectAll = False
            ' The grid stays hidden behind the loading image until the completion handler decides
            ' whether there are rows to show.
            LoadingImage.Visible = True
            NoRecordsImage.Visible = False
            ClientsGrid.Visible = False
            LoadGridWorker.RunWorkerAsync()
        Else
            MessageBox.Show("Please wait....application busy in previous command!! Try Again", "Oops", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If
    End Sub
    ''' <summary>
    ''' Runs on the worker thread. It picks one of six query shapes from fullname and status, fills
    ''' a new table, adds a balance per row and then applies the balance filters. It does not poll
    ''' CancellationPending, so a cancel takes effect only after it finishes.
    ''' </summary>
    Private Sub LoadGridWorker_DoWork(sender As Object, e As DoWorkEventArgs) Handles LoadGridWorker.DoWork

        Dim sqlstatable As String = String.Empty

        ' With no keyword, the row limit applies and the newest Ids come first. For example,
        ' recordcount "200" with status "Active" gives "SELECT TOP 200 ... where Deleted = 0 and
        ' Status = 'ACTIVE' Order By Id Desc".
        If fullname = String.Empty Then

            Select Case status
                Case "Active"
                    If (recordcount = "0") Then
                        sqlstatable = "SELECT ClientId, FullName, Address, MobileNo, State, GSTIN, Status from ClientRegister where Deleted = 0 and Status = 'ACTIVE' Order By Id Desc"
                    Else
                        sqlstatable = "SELECT TOP " & recordcount & " ClientId, FullName, Address, MobileNo, State, GSTIN, Status from ClientRegister where Deleted = 0 and Status = 'ACTIVE' Order By Id Desc"
                    End If
                Case "Not Active"
                    If (recordcount = "0") Then
                        sqlstatable = "SELECT ClientId, FullName, Address, MobileNo, State, GSTIN, Status from ClientRegister where Deleted = 0 and Status = 'INACTIVE' Order By Id Desc"
                    Else
                        sqlstatable = "SELECT TOP " & recordcount & " ClientId, FullName, Address, MobileNo, State, GSTIN, Status from ClientRegister where Deleted = 0 and Status = 'INACTIVE' Order By Id Desc"
                    End If
                Case Else
                    If (recordcount = "0") Then
                        sqlstatable = "SELECT ClientId, FullName, Address, MobileNo, State, GSTIN, Status from ClientRegister where Deleted = 0 Order By Id Desc"
                    Else
                        sqlstatable = "SELECT TOP " & recordcount & " ClientId, FullName, Address, MobileNo, State, GSTIN, Status from ClientRegister where Deleted = 0 Order By Id Desc"
                    End If
            End Select

        Else

            ' With a keyword, a match in any of the four columns is enough, and the query has no
            ' TOP, so the record limit is ignored.
            Select Case status
                Case "Active"
                    sqlstatable = "SELECT ClientId, FullName, Address, MobileNo, GSTIN, State, Status from ClientRegister where Deleted = 0 and Status = 'ACTIVE' and " &
                         "(ClientId like @SearchWord or FullName like @SearchWord or MobileNo like @SearchWord or Address like @SearchWord) Order By Id Desc"
                Case "Not Active"
                    sqlstatable = "SELECT ClientId, FullName, Address, MobileNo, GSTIN, State, Status from ClientRegister where Deleted = 0 and Status = 'INACTIVE' and " &
                         "(ClientId like @SearchWord or FullName like @SearchWord or MobileNo like @SearchWord or Address like @SearchWord) Order By Id Desc"
                Case Else
                    sqlstatable = "SELECT ClientId, FullName, Address, MobileNo, GSTIN, State, Status from ClientRegister where Deleted = 0 and " &
                         "(ClientId like @SearchWord or FullName like @SearchWord or MobileNo like @SearchWord or Address like @SearchWord) Order By Id Desc"
            End Select

        End If

        Using conn As SqlCeConnection = New SqlCeConnection(localconn)
            Using cmd As SqlCeCommand = New SqlCeCommand(sqlstatable, conn)
                ' The parameter is added on both paths. Wrapping it in % matches the word
                ' anywhere, so "ram" becomes "%ram%" and finds "Shriram" or a mobile number
                ' containing it.
                cmd.Parameters.AddWithValue("@SearchWord", "%" & fullname & "%")

                Using sda As SqlCeDataAdapter = New SqlCeDataAdapter(cmd)
                    ' A new table is created on every run, so the grid stays bound to the old
                    ' instance until the completion handler assigns this one.
                    clientTable = New DataTable
                    sda.Fill(clientTable)
                End Using
            End Using
        End Using

        ' Neither SELECT returns a balance, so the Decimal column is added here for
        ' GetAccountBalance to fill.
        If Not clientTable.Columns.Contains("Balance") Then
            clientTable.Columns.Add("Balance",
                GetType(Decimal))
        End If
        Dim gcd As Integer = 0

        ' gcd counts the rows alongside the For Each, so each write through Rows(gcd) goes to the
        ' current row. Stored "INACTIVE" becomes "NOT ACTIVE", which the counts and cell colouring
        ' later match on. Each row makes one GetAccountBalance call, so the cost grows with the
        ' row count.
        For Each line As DataRow In clientTable.Rows
            If line("Status").ToString = "INACTIVE" Then
                clientTable.Rows(gcd)("Status") = "NOT ACTIVE"
            End If
            If line("ClientId").ToString <> "" Then
                ' Rows with an empty ClientId keep a DBNull Balance.
                clientTable.Rows(gcd)("Balance") = BillingData.GetAccountBalance(line("ClientId").ToString, "CLIENT")
            End If
            gcd += 1
        Next

        ' The balance filters run only after balances exist, since Balance is not a database
        ' column. For balances 50, 0 and -20, "Positive Balance" keeps 50 and 0, and "Negative
        ' Balance" keeps -20. AcceptChanges commits the deletions so that Rows.Count and Compute
        ' see only the remaining rows.
        Select Case status
            Case "Positive Balance"
                AppUtilities.DeleteFilteredRows(clientTable, "Balance < 0")
                clientTable.AcceptChanges()
            Case "Negative Balance"
                AppUtilities.DeleteFilteredRows(clientTable, "Balance >= 0")
                clientTable.AcceptChanges()
        End Select

    End Sub

    ''' <summary>
    ''' Runs on the UI thread once DoWork returns.
    ''' </summary>
    Private Sub LoadGridWorker_RunWorkerCompleted(sender As Object, e As RunWorkerCompletedEventArgs) Handles LoadGridWorker.RunWorkerCompleted

        ' Results are discarded. The close that FormClosing cancelled is repeated now that IsBusy
        ' is false, and the flag is reset.
        If closeRequested = True Then
            ' A disabled form does not close under Mono.
            Me.Enabled = True
            Me.Close()
            closeRequested = False
            Exit Sub
        End If


        LoadingImage.Visible = False
        ' Column 7 shows Balance, and its digit grouping follows en-IN rules.
        ClientsGrid.Columns(7).DefaultCellStyle.FormatProvider = CultureInfo.GetCultureInfo("en-IN")
        ClientsGrid.RowTemplate.Height = 35
        ' Binding replaces the previous table. ClearSelection stops the first row from appearing
        ' selected.
        ClientsGrid.DataSource = clientTable
        ClientsGrid.ClearSelection()

        ' With no rows, the grid and the bulk-action links are hidden so that they can't act on
        ' rows that are no longer listed.
        If clientTable.Rows.Count <= 0 Then
            NoRecordsImage.Visible = True
            ClientsGrid.Visible = False
            SelectAllCheckBox.Visible = False
            SelectAllLink.Visible = False
            EnableLink.Visible = False
            DisableLink.Visible = False
            DeleteLink.Visible = False
        Else
            NoRecordsImage.Visible = False
            ClientsGrid.Visible = True
            SelectAllCheckBox.Visible = True
            SelectAllLink.Visible = True
            EnableLink.Visible = True
            DisableLink.Visible = True
            DeleteLink.Visible = True
        End If

        ' Re-attaches the handler that backgroundiflreload removed, which keeps exactly one
        ' subscription.
        AddHandler SelectAllCheckBox.CheckedChanged, AddressOf SelectAllCheckBox_CheckedChanged

        CountLabel.Text = "Count : " & clientTable.Rows.Count.ToString("N0",
                                                  CultureInfo.GetCultureInfo("en-IN"))
        ' Compute returns DBNull when no row matches, and that is replaced by "0" before the
        ' conversion to Integer. Three ACTIVE rows and one NOT ACTIVE row give "Enabled : 3" and
        ' "Disabled : 1".
        Dim count As Integer = (IIf(IsDBNull(clientTable.Compute("Count(ClientId)", "Status='ACTIVE'")), "0", clientTable.Compute("Count(ClientId)", "Status='ACTIVE'")))
        EnabledCountLabel.Text = "Enabled : " & count.ToString("N0",
                                                  CultureInfo.GetCultureInfo("en-IN"))
        count = (IIf(IsDBNull(clientTable.Compute("Count(ClientId)", "Status='NOT ACTIVE'")), "0", clientTable.Compute("Count(ClientId)", "Status='NOT ACTIVE'")))
        DisabledCountLabel.Text = "Disabled : " & count.ToString("N0",
                                                  CultureInfo.GetCultureInfo("en-IN"))

        ' SUM skips null balances and gives DBNull for an empty table, which becomes 0. Balances
        ' 1500 and -250.5 show as "1,249.50" after the currency symbol.
        Dim amt As Decimal = (IIf(IsDBNull(clientTable.Compute("SUM(Balance)", "")), "0", clientTable.Compute("SUM(Balance)", "")))
        NetBalanceLabel.Text = "Net A/c Balance : " & Defaults.CurrencySymbol & " " & amt.ToString("N2",
                                                  CultureInfo.GetCultureInfo("en-IN"))

        ' Focus returns to the keyword box so the next search can be typed straight away.
        KeywordTextBox.Focus()

    End Sub

    ''' <summary>
    ''' A click on a data row records its ClientId and pops up the row menu near the mouse. The
    ''' screen mouse position is made relative to the form's outer location.
    ''' </summary>
    Private Sub ClientsGrid_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles ClientsGrid.CellClick

        If e.RowIndex >= 0 Then
            Dim x As Integer = MousePosition.X - Me.Location.X - 5
            Dim y As Integer = MousePosition.Y - Me.Location.Y - 23
            Dim local As Point = New Point(x, y)
            ' Column 0 is the selection checkbox, so clicking it toggles the row without opening
            ' the menu. classid is still recorded.
            If e.ColumnIndex <> 0 Then
                RowContextMenu.Show(Me, local)
            End If
            ' Cell 1 holds ClientId. Every action in this form uses that value as the record key.
            classid = ClientsGrid.Rows(e.RowIndex).Cells(1).Value.ToString
        End If

    End Sub


    ''' <summary>
    ''' A double-click opens the account form for the row. The checkbox column and the header row
    ''' (index -1) are skipped, and the Visible check keeps a single instance open.
    ''' </summary>
    Private Sub ClientsGrid_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles ClientsGrid.CellDoubleClick

        If e.ColumnIndex <> 0 Then
            If e.RowIndex >= 0 Then
                If CustomerAccountForm.Visible = False Then
                    DashboardForm.SelectedId = ClientsGrid.Rows(e.RowIndex).Cells(1).Value.ToString
                    ' Passes the PoS context on to the account form through the same shared
                    ' CallerForm field.
                    If searchtype = "PoS" Then
                        DashboardForm.CallerForm = "PoS"
                    End If
                    CustomerAccountForm.Show(Me)
                End If
            End If
        End If

    End Sub


    ''' <summary>
    ''' Uses the classid recorded by the last CellClick, which is the row whose menu was opened.
    ''' </summary>
    Private Sub ViewDetailsMenuItem_Click(sender As Object, e As EventArgs) Handles ViewDetailsMenuItem.Click
        If CustomerAccountForm.Visible = False Then
            DashboardForm.SelectedId = classid
            CustomerAccountForm.Show(Me)
        End If
    End Sub

    Private Sub ClientsGrid_KeyDown(sender As Object, e As KeyEventArgs) Handles ClientsGrid.KeyDown

        ' Enter on the grid opens the current row, the same as a double-click.
        If e.KeyCode = Keys.Enter Then
            If ClientsGrid.CurrentCell.RowIndex >= 0 Then
                If CustomerAccountForm.Visible = False Then
                    DashboardForm.SelectedId = ClientsGrid.Rows(ClientsGrid.CurrentCell.RowIndex).Cells(1).Value.ToString
                    CustomerAccountForm.Show(Me)
                End If
            End If
        End If

    End Sub

    Private Sub SearchButton_Click(sender As Object, e As EventArgs) Handles SearchButton.Click

        backgroundiflreload()

    End Sub

    ''' <summary>
    ''' Public so that other forms can make this list reload and take focus again.
    ''' </summary>
    Public Sub callsearchme()
        backgroundiflreload()
        KeywordTextBox.Focus()
    End Sub

    Private Sub SearchCustomersForm_Closed(sender As Object, e As EventArgs) Handles Me.Closed
        ' Drops the table reference and disposes the form once it has closed.
        clientTable = Nothing
        MyBase.Dispose()
    End Sub

    Private Sub SearchCustomersForm_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            ' Escape hands focus back to the dashboard before closing.
            DashboardForm.Focus()
            Me.Close()
            e.Handled = True
        End If
    End Sub

    Private Sub KeywordTextBox_KeyDown(sender As Object, e As KeyEventArgs) Handles KeywordTextBox.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Enter runs the search through the button, so it takes the same path as a click.
            SearchButton.PerformClick()
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Closing is deferred while a worker runs. The close is cancelled, cancellation is requested
    ''' and the form is disabled. The LoadGridWorker completion handler then sees closeRequested and
    ''' closes.
    ''' </summary>
    Private Sub SearchCustomersForm_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing

        If LoadGridWorker.IsBusy Or SearchWorker.IsBusy = True Then
            closeRequested = True

            If LoadGridWorker.IsBusy = True Then
                LoadGridWorker.CancelAsync()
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
    ''' Public so that other forms can show a green notice here. MessageTimer hides it on its first
    ''' tick.
    ''' </summary>
    Public Sub messageshow(msgg As String)
        MessagePanel.Visible = True
        MessagePanel.BackColor = Color.LightGreen
        MessageLabel.ForeColor = Color.Black
        MessageLabel.Text = msgg
        MessageTimer.Enabled = True
    End Sub

    ''' <summary>
    ''' The timer is one-shot and disables itself after hiding the panel.
    ''' </summary>
    Private Sub MessageTimer_Tick(sender As Object, e As EventArgs) Handles MessageTimer.Tick
        MessagePanel.Visible = False
        MessageTimer.Enabled = False
    End Sub

    Private Sub AddButton_Click(sender As Object, e As EventArgs) Handles AddButton.Click

        ' The Add permission is checked before the account form opens.
        If UserRights.IsAllowed("customer", "Add") = False Then
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert",
                               MessageBoxButtons.OK,
                               MessageBoxIcon.Warning)
            Exit Sub
        End If

        If CustomerAccountForm.Visible = False Then
            ' CallerForm tells the account form that this search opened it. classid is cleared so
            ' that no earlier row stays recorded.
            DashboardForm.CallerForm = "Customer Search"
            classid = String.Empty
            CustomerAccountForm.Show(Me)
        End If

    End Sub

    Private Sub SearchCustomersForm_Closing(sender As Object, e As CancelEventArgs) Handles Me.Closing
        ' When the owner is the form named "frmpos", focus goes back to BillingForm2 as this form
        ' closes.
        If Not Me.Owner Is Nothing Then
            If Me.Owner.Name = "frmpos" Then
                BillingForm2.Focus()
            End If
        End If
    End Sub

    ''' <summary>
    ''' The placeholder label sits over the textbox, so a click on it passes focus through.
    ''' </summary>
    Private Sub KeywordPlaceholderLabel_Click(sender As Object, e As EventArgs) Handles KeywordPlaceholderLabel.Click
        KeywordTextBox.Focus()
    End Sub

    Private Sub KeywordTextBox_TextChanged(sender As Object, e As EventArgs) Handles KeywordTextBox.TextChanged
        ' The placeholder shows only while the keyword box is empty.
        If KeywordTextBox.Text = "" Then
            KeywordPlaceholderLabel.Visible = True
        Else
            KeywordPlaceholderLabel.Visible = False
        End If
    End Sub

    Private Sub StatusFilterComboBox_SelectedIndexChanged(sender As Object, e As EventArgs) Handles StatusFilterComboBox.SelectedIndexChanged
        ' Changing the status filter reloads at once and does not wait for Search.
        backgroundiflreload()
        KeywordTextBox.Focus()
    End Sub

    Private Sub ClientsGrid_CellFormatting(sender As Object, e As DataGridViewCellFormattingEventArgs) Handles ClientsGrid.CellFormatting

        ' The grid binds through clientTable.DefaultView, so a grid row index addresses the same
        ' DefaultView row even after a column sort. The range check skips indexes outside the
        ' current table.
        If e.RowIndex >= 0 AndAlso e.RowIndex <= clientTable.Rows.Count - 1 Then

            Dim drview As DataRowView = clientTable.DefaultView(e.RowIndex)

            ' Status cells (column 8) turn red for "NOT ACTIVE" and green for "ACTIVE". Any other
            ' text keeps its current colour.
            Select Case drview("Status").ToString
                Case "NOT ACTIVE"
                    ClientsGrid.Rows(e.RowIndex).Cells(8).Style.ForeColor = Color.Red
                Case "ACTIVE"
                    ClientsGrid.Rows(e.RowIndex).Cells(8).Style.ForeColor = Color.Green
            End Select

            ' Val reads the leading number of the text, and an empty string from a DBNull balance
            ' gives 0. So -20 shows red, while 0 and a missing balance show green.
            If Val(drview("Balance").ToString) >= 0 Then
                ClientsGrid.Rows(e.RowIndex).Cells(7).Style.ForeColor = Color.Green
            Else
                ClientsGrid.Rows(e.RowIndex).Cells(7).Style.ForeColor = Color.Red
            End If

        End If

    End Sub

    ''' <summary>
    ''' Deletes every checked row. Permission, confirmation and passcode are asked once here, and
    ''' then DeleteData runs with showPrompt False, so there are no per-row dialogs and no per-row
    ''' reloads. DeleteData still checks permission for each row.
    ''' </summary>
    Private Sub DeleteLink_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles DeleteLink.LinkClicked

        If UserRights.IsAllowed("customer", "Delete") = False Then
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert",
                               MessageBoxButtons.OK,
                               MessageBoxIcon.Warning)
            Exit Sub
        End If

        If MessageBox.Show(String.Format("Are you sure to delete selected client(s)?" & Environment.NewLine &
                                                Environment.NewLine & "Warning : You won't be able to undo this change. It may also leads to data corruption if this data is in use.",
                                                String.Empty), "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.No Then
            Exit Sub
        End If


        ' A non-empty ApprovalCode means destructive actions need the passcode dialog, and Cancel
        ' aborts.
        If DashboardForm.ApprovalCode <> String.Empty Then
            If (New PasscodeForm).ShowDialog = DialogResult.Cancel Then
                Exit Sub
            End If
        End If

        ' Moving the current cell to column 1 ends any edit in the checkbox column, so the last
        ' toggled value is committed before Values are read.
        ClientsGrid.CurrentCell = ClientsGrid.Rows(ClientsGrid.CurrentCell.RowIndex).Cells(1)
        ClientsGrid.ClearSelection()

        Dim count As Integer = 0
        Dim Id As String = String.Empty
        For Each row As DataGridViewRow In ClientsGrid.Rows
            ' An untouched checkbox cell can hold Nothing, and Convert.ToBoolean turns that into
            ' False.
            If Convert.ToBoolean(row.Cells(0).Value) Then
                Id = row.Cells(1).Value.ToString
                DeleteData(Id, row.Cells(2).Value.ToString, False)
                ' Only rows whose transaction committed are counted.
                If lastDeleteDone Then count += 1
            End If
        Next

        ' The grid reloads once, after every row has been processed.
        If count > 0 Then
            MessageBox.Show(count & " client(s) deleted successfully!!", "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
            backgroundiflreload()
        Else
            ' A zero count covers both cases: no row was checked, or every delete failed.
            MessageBox.Show("Oops!! Please select records first before executing this command.", "Success", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If

    End Sub

    ''' <summary>
    ''' Sets Status to ACTIVE for each checked row, and UpdatedBy records the company name. Each row
    ''' uses its own connection and transaction. A failure logs the error and leaves the handler, so
    ''' earlier rows stay committed and no message or reload follows.
    ''' </summary>
    Private Sub EnableLink_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles EnableLink.LinkClicked

        If UserRights.IsAllowed("customer", "Update") = False Then
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert",
                               MessageBoxButtons.OK,
                               MessageBoxIcon.Warning)
            Exit Sub
        End If

        If MessageBox.Show(String.Format("Are you sure to enable selected client(s)?" & Environment.NewLine &
                                                Environment.NewLine & "Warning : You won't be able to undo this change. It may also leads to data corruption if this data is in use.",
                                                String.Empty), "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.No Then
            Exit Sub
        End If

        ClientsGrid.CurrentCell = ClientsGrid.Rows(ClientsGrid.CurrentCell.RowIndex).Cells(1)
        ClientsGrid.ClearSelection()

        Dim Id As String = String.Empty
        Dim count As Integer = 0
        ' The same statement text is used for every row. Parameters are bound again on each new
        ' command.
        Dim queries As String = "UPDATE ClientRegister SET Status = @Status, UpdatedBy = @CreatedBy, UpdatedOn = @CreatedOn WHERE ClientId = @Id"

        For Each row As DataGridViewRow In ClientsGrid.Rows
            If Convert.ToBoolean(row.Cells(0).Value) Then
                Id = row.Cells(1).Value.ToString
                Using conn As SqlCeConnection = New SqlCeConnection(localconn)
                    conn.Open()
                    Dim trans As SqlCeTransaction = conn.BeginTransaction
                    Using cmd As SqlCeCommand = New SqlCeCommand
                        cmd.Transaction = trans
                        cmd.Connection = conn
                        cmd.CommandType = CommandType.Text
                        cmd.CommandText = queries

                        With cmd
                            .Parameters.AddWithValue("@Id", Id)
                            .Parameters.AddWithValue("@Status", "ACTIVE")
                            .Parameters.AddWithValue("@CreatedBy", Defaults.CompanyName)
                            ' The timestamp parameter is typed as DateTime explicitly and carries
                            ' local time from Now.
                            .Parameters.Add("@CreatedOn", SqlDbType.DateTime).Value = Now()
                        End With

                        Try
                            cmd.ExecuteNonQuery()
                            ' CommitMode.Immediate flushes the change to the database file when
                            ' the commit returns, not later.
                            trans.Commit(CommitMode.Immediate)
                            conn.Close()
                            count += 1
                        Catch ex As Exception

                            ' A rollback failure is logged under its own source. In both cases the
                            ' handler exits without reloading.
                            Try
                                trans.Rollback()
                            Catch ex2 As Exception
                                DatabaseLogging.LogEvent(ex2.ToString.Substring(0, 250), "Error", "Client Search Enable RB")
                                Exit Sub
                            End Try

                            DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Staff Search Enable")
                            Exit Sub
                        End Try
                    End Using
                End Using
            End If
        Next

        If count > 0 Then
            MessageBox.Show(count & " client(s) enabled successfully!!")
            backgroundiflreload()
        Else
            MessageBox.Show("Oops!! Please select records first before executing this command.", "Success", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If


    End Sub

    ''' <summary>
    ''' Mirrors EnableLink_LinkClicked but writes INACTIVE, which the next load shows as "NOT
    ''' ACTIVE".
    ''' </summary>
    Private Sub DisableLink_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles DisableLink.LinkClicked

        If UserRights.IsAllowed("customer", "Update") = False Then
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert",
                               MessageBoxButtons.OK,
                               MessageBoxIcon.Warning)
            Exit Sub
        End If

        If MessageBox.Show(String.Format("Are you sure to disable selected client(s)?" & Environment.NewLine &
                                                Environment.NewLine & "Warning : You won't be able to undo this change. It may also leads to data corruption if this data is in use.",
                                                String.Empty), "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.No Then
            Exit Sub
        End If

        ClientsGrid.CurrentCell = ClientsGrid.Rows(ClientsGrid.CurrentCell.RowIndex).Cells(1)
        ClientsGrid.ClearSelection()

        Dim Id As String = String.Empty
        Dim count As Integer = 0
        Dim queries As String = "UPDATE ClientRegister SET Status = @Status, UpdatedBy = @CreatedBy, UpdatedOn = @CreatedOn WHERE ClientId = @Id"

        For Each row As DataGridViewRow In ClientsGrid.Rows
            If Convert.ToBoolean(row.Cells(0).Value) Then
                Id = row.Cells(1).Value.ToString
                Using conn As SqlCeConnection = New SqlCeConnection(localconn)
                    conn.Open()
                    Dim trans As SqlCeTransaction = conn.BeginTransaction
                    Using cmd As SqlCeCommand = New SqlCeCommand
                        cmd.Transaction = trans
                        cmd.Connection = conn
                        cmd.CommandType = CommandType.Text
                        cmd.CommandText = queries

                        With cmd
                            .Parameters.AddWithValue("@Id", Id)
                            .Parameters.AddWithValue("@Status", "INACTIVE")
                            .Parameters.AddWithValue("@CreatedBy", Defaults.CompanyName)
                            .Parameters.Add("@CreatedOn", SqlDbType.DateTime).Value = Now()
                        End With

                        Try
                            cmd.ExecuteNonQuery()
                            trans.Commit(CommitMode.Immediate)
                            conn.Close()
                            count += 1
                        Catch ex As Exception
                            Try
                                trans.Rollback()
                            Catch ex2 As Exception
                                DatabaseLogging.LogEvent(ex2.ToString.Substring(0, 250), "Error", "Client Search Disable RB")
                                Exit Sub
                            End Try
                            DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Client Search Disable")
                            Exit Sub
                        End Try
                    End Using
                End Using
            End If
        Next

        If count > 0 Then
            MessageBox.Show(count & " client(s) disabled successfully!!")
            backgroundiflreload()
        Else
            MessageBox.Show("Oops!! Please select records first before executing this command.", "Success", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If

    End Sub

    Private Sub SelectAllLink_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles SelectAllLink.LinkClicked
        ' The checkbox handler is detached while selectme runs, so the Checked assignment inside
        ' it can't re-enter selectme and undo the toggle.
        ClientsGrid.CurrentCell = ClientsGrid.Rows(ClientsGrid.CurrentCell.RowIndex).Cells(1)
        ClientsGrid.ClearSelection()
        RemoveHandler SelectAllCheckBox.CheckedChanged, AddressOf SelectAllCheckBox_CheckedChanged
        selectme()
        AddHandler SelectAllCheckBox.CheckedChanged, AddressOf SelectAllCheckBox_CheckedChanged
    End Sub

    ''' <summary>
    ''' Toggles from SelectAll. When it is False, every row is checked and the flag is set. When it
    ''' is True, every row is unchecked and the flag is cleared. The header checkbox is kept in step
    ''' either way.
    ''' </summary>
    Private Sub selectme()
        Dim i As Integer = 0
        If SelectAll = False Then
            While (i < ClientsGrid.RowCount)
                ClientsGrid.Rows(i).Cells("SelectAll").Value = True
                i = i + 1
            End While
            SelectAll = True
            ' When the user ticks the header box, Checked is already True, so this assignment
            ' raises no second event. Ticking gives True, selectme checks all rows, assigns True
            ' again, and nothing changes.
            SelectAllCheckBox.Checked = True
        Else
            While (i < ClientsGrid.RowCount)
                ClientsGrid.Rows(i).Cells("SelectAll").Value = False
                i = i + 1
            End While
            SelectAllCheckBox.Checked = False
            SelectAll = False
        End If
    End Sub

    Private Sub SelectAllCheckBox_CheckedChanged(sender As Object, e As EventArgs) Handles SelectAllCheckBox.CheckedChanged
        ' The current cell moves off the checkbox column first, so any pending cell edit is
        ' committed before the rows are rewritten.
        ClientsGrid.CurrentCell = ClientsGrid.Rows(ClientsGrid.CurrentCell.RowIndex).Cells(1)
        ClientsGrid.ClearSelection()
        selectme()
    End Sub


    Private Sub DeleteMenuItem_Click(sender As Object, e As EventArgs) Handles DeleteMenuItem.Click
        ' Deletes only the current row, with the confirmation and passcode prompts. On success
        ' DeleteData shows a message and reloads.
        If ClientsGrid.CurrentCell.RowIndex >= 0 Then
            classid = ClientsGrid.Rows(ClientsGrid.CurrentCell.RowIndex).Cells(1).Value.ToString
            DeleteData(classid, ClientsGrid.Rows(ClientsGrid.CurrentCell.RowIndex).Cells(2).Value.ToString, True)
        End If
    End Sub

    ''' <summary>
    ''' Soft delete: the record is kept but marked Deleted and INACTIVE, and every load filters
    ''' Deleted = 0, so it drops out of the list. With showPrompt True it confirms, asks for the
    ''' passcode, shows success and reloads. With False the caller handles all of that. The result
    ''' is reported through lastDeleteDone.
    ''' </summary>
    Private Sub DeleteData(Comidd As String, comnamd As String, showPrompt As Boolean)
        lastDeleteDone = False

        If UserRights.IsAllowed("customer", "Delete") = False Then
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert",
                               MessageBoxButtons.OK,
                               MessageBoxIcon.Warning)
            Exit Sub
        End If

        If showPrompt Then
            If MessageBox.Show(String.Format("Are you sure to delete customer '{0}'?" & Environment.NewLine &
                                                Environment.NewLine & "Warning : You won't be able to undo this change. It may also leads to data corruption if this data is in use.",
                                                comnamd), "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.No Then
                Exit Sub
            End If
        End If

        ' A bulk delete asked for the passcode once before its loop and passes showPrompt False.
        If showPrompt AndAlso DashboardForm.ApprovalCode <> String.Empty Then
            If (New PasscodeForm).ShowDialog = DialogResult.Cancel Then
                Exit Sub
            End If
        End If

        Dim queries As String = String.Empty
        ' One UPDATE per call, keyed on ClientId.
        queries += "UPDATE ClientRegister Set Deleted = @Deleted, Status = @Status, UpdatedBy = @CreatedBy, UpdatedOn = @CreatedOn WHERE ClientId = @Id"

        Using conn As SqlCeConnection = New SqlCeConnection(localconn)
            conn.Open()
            Dim trans As SqlCeTransaction = conn.BeginTransaction
            Using cmd As SqlCeCommand = New SqlCeCommand
                cmd.Transaction = trans
                cmd.Connection = conn
                cmd.CommandType = CommandType.Text
                cmd.CommandText = queries

                With cmd
                    .Parameters.AddWithValue("@Id", Comidd)
                    .Parameters.AddWithValue("@Deleted", True)
                    .Parameters.AddWithValue("@Status", "INACTIVE")
                    .Parameters.AddWithValue("@CreatedBy", Defaults.CompanyName)
                    .Parameters.Add("@CreatedOn", SqlDbType.DateTime).Value = Now()
                End With

                Try
                    cmd.ExecuteNonQuery()
                    trans.Commit(CommitMode.Immediate)
                    ' Set right after the commit, so the caller counts this row.
                    lastDeleteDone = True
                    conn.Close()
                    ' Bulk callers pass False and show one summary and one reload themselves.
                    If showPrompt Then
                        MessageBox.Show(String.Format("Customer '{0}' Deleted Successfully!!", comnamd), "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        backgroundiflreload()
                    End If
                    ' The success is logged as a "User" event with the customer name.
                    DatabaseLogging.LogEvent(String.Format("Client '{0}' deleted successfully", comnamd), "User", "Client Search Delete")
                Catch ex As Exception

                    Try
                        trans.Rollback()
                    Catch ex2 As Exception
                        DatabaseLogging.LogEvent(ex2.ToString.Substring(0, 250), "Error", "Client Search Delete RB")
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    End Try

                    ' The error box appears for each failing row, in bulk deletes as well.
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Client Search Delete")
                    Exit Sub
                End Try

            End Using
        End Using

    End Sub


    ''' <summary>
    ''' Exports the rows as currently shown to an .xlsx file through the OfficeOpenXml library, and
    ''' then opens the file.
    ''' </summary>
    Private Sub ExportExcelButton_Click(sender As Object, e As EventArgs) Handles ExportExcelButton.Click

        If MessageBox.Show("Are you sure to export data in excel format?",
                           "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If

        Dim dt As New DataTable
        ' DefaultView.ToTable copies rows in the grid's current sort order, so the sheet matches
        ' the screen.
        dt = clientTable.DefaultView.ToTable()

        '*** Add a S.No. column at beginning
        dt.Columns.Add("SNo", GetType(String)).SetOrdinal(0)
        ' monotony indexes the rows and jarow is the serial number, so three rows get SNo values
        ' 1, 2 and 3.
        Dim monotony As Integer = 0
        Dim jarow As String = 1

        For Each dr As DataRow In dt.Rows
            dt.Rows(monotony)("SNo") = jarow
            jarow += 1
            monotony += 1
        Next
        monotony = 0

        dt.Columns("ClientId").SetOrdinal(1)
        dt.Columns("FullName").SetOrdinal(2)
        dt.Columns("Address").SetOrdinal(3)
        dt.Columns("MobileNo").SetOrdinal(4)
        dt.Columns("State").SetOrdinal(5)
        dt.Columns("GSTIN").SetOrdinal(6)
        dt.Columns("Balance").SetOrdinal(7)
        dt.Columns("Status").SetOrdinal(8)

        Try

            Dim MyPackage As New OfficeOpenXml.ExcelPackage

            '*** Pass a name for worksheet, now assign a variable for that ws
            Dim WorkSheet As OfficeOpenXml.ExcelWorksheet =
                MyPackage.Workbook.Worksheets.Add("Customers")

            ' The header row goes in row 1 and the data starts in row 2.
            WorkSheet.Cells.Item("A1").LoadFromDataTable(dt, True)

            WorkSheet.Cells.Style.Font.SetFromFont(New Font("Calibri", 11.0!))
            ' Column 8 (H) holds Balance after the reordering, shown with two decimals.
            WorkSheet.Column(8).Style.Numberformat.Format = "0.00"
            WorkSheet.Column(1).Width = 15.0#
            WorkSheet.Column(2).Width = 15.0#
            WorkSheet.Column(3).Width = 40.0#
            WorkSheet.Column(4).Width = 40.0#
            WorkSheet.Column(5).Width = 15.0#
            WorkSheet.Column(6).Width = 20.0#
            WorkSheet.Column(7).Width = 15.0#
            WorkSheet.Column(8).Width = 15.0#
            WorkSheet.Column(9).Width = 15.0#
            ' The captions overwrite the column names that LoadFromDataTable wrote into row 1.
            WorkSheet.Cells.Item("A1").Value = "SNo."
            WorkSheet.Cells.Item("B1").Value = "Customer ID"
            WorkSheet.Cells.Item("C1").Value = "Customer Name"
            WorkSheet.Cells.Item("D1").Value = "Address"
            WorkSheet.Cells.Item("E1").Value = "Contact No."
            WorkSheet.Cells.Item("F1").Value = "State"
            WorkSheet.Cells.Item("G1").Value = "GSTIN"
            WorkSheet.Cells.Item("H1").Value = "A/c Balance"
            WorkSheet.Cells.Item("I1").Value = "Status"
            Dim range As OfficeOpenXml.ExcelRange = WorkSheet.Cells.Item("A1:I1")
            range.Style.Font.Bold = True

            range.Style.HorizontalAlignment = OfficeOpenXml.Style.ExcelHorizontalAlignment.Center
            range.Style.VerticalAlignment = OfficeOpenXml.Style.ExcelVerticalAlignment.Center
            range.Style.Fill.PatternType = OfficeOpenXml.Style.ExcelFillStyle.Solid
            range.Style.Fill.BackgroundColor.SetColor(Color.WhiteSmoke)

            Dim theDialog As SaveFileDialog = New SaveFileDialog
            theDialog.FileName = "Customer_Data"
            theDialog.Filter = "Excel files (*.xlsx)|*.xlsx|All files (*.*)|*.*"
            theDialog.FilterIndex = 1

            Dim outStream As FileStream
            If theDialog.ShowDialog = DialogResult.OK Then
                ' The chosen file is created, closed and then overwritten with the package bytes.
                ' Process.Start opens it with the application associated with .xlsx.
                outStream = System.IO.File.Create(theDialog.FileName)
                outStream.Close()
                IO.File.WriteAllBytes(theDialog.FileName, MyPackage.GetAsByteArray)
                outStream.Dispose()
                Me.Cursor = Cursors.Default
                Process.Start(theDialog.FileName)
            End If

            Me.Cursor = Cursors.Default
            range.Dispose()
            WorkSheet.Dispose()
            MyPackage.Dispose()
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            ' Any failure while building or saving shows the shared generic error message and
            ' writes no file.
            MessageBox.Show(InvoicePrinter2._genericErrorMessage, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End Try
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub RecordLimitComboBox_SelectedIndexChanged(sender As Object, e As EventArgs) Handles RecordLimitComboBox.SelectedIndexChanged
        ' Maps the item text to recordcount, and "All records" gives "0", which means no TOP.
        ' Nothing reloads here, so the new limit applies from the next search.
        Select Case RecordLimitComboBox.SelectedItem
            Case "100 records"
                recordcount = "100"
            Case "200 records"
                recordcount = "200"
            Case "500 records"
                recordcount = "500"
            Case "1000 records"
                recordcount = "1000"
            Case "All records"
                recordcount = "0"
        End Select
    End Sub
End Class
