' Shows today's undismissed reminders in two grids: a general list with every reference type and a
' client list with client-dashboard reminders only. Each grid has its own BackgroundWorker. The
' worker's DoWork queries the reminder table and builds a one-column DataTable of
' caption-plus-message text. Its completion handler binds that table and updates the shared
' empty-state image. Clear All dismisses today's reminders inside a transaction, then reloads the
' general grid and the dashboard summary.
Imports System.ComponentModel
Imports System.Data.SqlServerCe

Public Class ReminderViewForm
    ''' <summary>
    ''' Read once when the form is created; each query and update opens its own connection from it.
    ''' </summary>
    Dim mysqlcon As String = BillingData.GetConnectionString()
    ''' <summary>
    ''' One worker per tab, so loading one grid never waits on the other.
    ''' </summary>
    Dim conworker As New BackgroundWorker
    Dim conworkerc As New BackgroundWorker
    ''' <summary>
    ''' Replaced with a new table on every worker run and bound in the matching completion handler.
    ''' </summary>
    Dim dt As DataTable
    Dim dtc As DataTable
    ''' <summary>
    ''' Tracks the visible tab; completion handlers use it so a background load never changes the
    ''' image or label for a tab that is not showing.
    ''' </summary>
    Dim tab As String = "General"
    ''' <summary>
    ''' Stays True until the first load completes, so the worker's handlers are attached only once
    ''' and each run fires them once.
    ''' </summary>
    Dim loadGeneral As Boolean = True
    Dim loadClient As Boolean = True

    ''' <summary>
    ''' Only the general grid loads at startup; the client grid first loads when its tab is clicked.
    ''' </summary>
    Private Sub frmviewreminders_Load(sender As Object, e As EventArgs) Handles Me.Load
        fillgrid()
    End Sub

    Private Sub ButtonGeneral_Click(sender As Object, e As EventArgs) Handles AllTabButton.Click
        AllTabButton.ForeColor = Color.Black
        AllTabButton.BackColor = Color.WhiteSmoke
        ClientTabButton.ForeColor = Color.White
        ClientTabButton.BackColor = Color.FromArgb(38, 122, 232)
        ClearAllLabel.Visible = True
        ' Every tab switch reloads the grid, so dismissals made since the last view show up.
        tab = "General"
        ClientGrid.Visible = False
        GeneralGrid.Visible = True
        fillgrid()
    End Sub

    Private Sub ButtonAnnivClient_Click(sender As Object, e As EventArgs) Handles ClientTabButton.Click
        ClientTabButton.ForeColor = Color.Black
        ClientTabButton.BackColor = Color.WhiteSmoke
        AllTabButton.ForeColor = Color.White
        AllTabButton.BackColor = Color.FromArgb(38, 122, 232)
        ClearAllLabel.Visible = False
        tab = "Client"
        GeneralGrid.Visible = False
        ClientGrid.Visible = True
        fillgridClient()
    End Sub

    Private Sub fillgrid()
        ' A click during a running load is ignored rather than queued.
        If conworker.IsBusy Then Exit Sub
        If loadGeneral Then
            AddHandler conworker.DoWork, AddressOf taskcall_DoWork
            AddHandler conworker.RunWorkerCompleted, AddressOf taskcall_WorkerCompleted
        End If
        conworker.WorkerSupportsCancellation = True
        conworker.RunWorkerAsync()
    End Sub

    ''' <summary>
    ''' The grid shows a single text cell per reminder, holding the caption and message on two
    ''' lines.
    ''' </summary>
    Private Sub DataTableintiate()
        dt.Columns.Add("Message", GetType(String))
    End Sub

    Private Sub DataTableintiateC()
        dtc.Columns.Add("Message", GetType(String))
    End Sub


    ''' <summary>
    ''' Runs off the UI thread and touches no controls; it only fills the dt field for the
    ''' completion handler.
    ''' </summary>
    Private Sub taskcall_DoWork(ByVal sender As Object, ByVal e As DoWorkEventArgs)
        Dim cdt As DataTable = New DataTable
        Dim msg As String = String.Empty
        Using con As SqlCeConnection = New SqlCeConnection(mysqlcon)
            ' A DATEDIFF in days of 0 keeps reminders dated today at any time of day. Rows are
            ' listed newest Id first, and that order carries into dt.
            Using cmd As SqlCeCommand = New SqlCeCommand("SELECT FullName, Message, Reference, ReferenceId from ReminderRegister WHERE Dismissed = @Dismissed and DATEDIFF(day, ReminderDate, @ReminderDate) = 0 Order By Id Desc", con)
                With cmd
                    .Parameters.AddWithValue("@ReminderDate", Now.Date)
                    .Parameters.AddWithValue("@Dismissed", False)
                End With

                Using da As SqlCeDataAdapter = New SqlCeDataAdapter(cmd)
                    cdt.Clear()
                    da.Fill(cdt)
                End Using
            End Using
        End Using
        ' A fresh table is built instead of clearing the bound one, so the grid keeps its old rows
        ' until the completion handler rebinds.
        dt = New DataTable
        DataTableintiate()
        Try
            If cdt.Rows.Count > 0 Then
                For Each row As DataRow In cdt.Rows
                    msg = String.Empty
                    ' Client and supplier rows with an empty ReferenceId are dropped. Unknown
                    ' references become a "General Reminder" with no name.
                    Select Case row("Reference").ToString
                        Case "CLIENT DASHBOARD"
                            If row("ReferenceId").ToString <> "" Then
                                ' For a FullName of N, a ReferenceId of 7 and a message M, the
                                ' cell reads "N (7) - Client Reminder", a line break, then M.
                                msg = row("FullName").ToString & " (" & row("ReferenceId").ToString() & ") - Client Reminder"
                                msg += Environment.NewLine & row("Message").ToString
                                dt.Rows.Add(msg)
                            End If
                        Case "SUPPLIER DASHBOARD"
                            If row("ReferenceId").ToString <> "" Then
                                msg = row("FullName").ToString & " - Supplier Reminder"
                                msg += Environment.NewLine & row("Message").ToString
                                dt.Rows.Add(msg)
                            End If
                        Case "PURCHASE"
                            msg = row("FullName").ToString & " - Purchase Reminder"
                            msg += Environment.NewLine & row("Message").ToString
                            dt.Rows.Add(msg)
                        Case "PURCHASE RETURN"
                            msg = row("FullName").ToString & " - Purchase Return Reminder"
                            msg += Environment.NewLine & row("Message").ToString
                            dt.Rows.Add(msg)
                        Case "EMPLOYEE DASHBOARD"
                            msg = row("FullName").ToString & " - Staff Reminder"
                            msg += Environment.NewLine & row("Message").ToString
                            dt.Rows.Add(msg)
                        Case "INVOICE"
                            msg = row("FullName").ToString & " - Invoice Reminder"
                            msg += Environment.NewLine & row("Message").ToString
                            dt.Rows.Add(msg)
                        Case Else
                            msg = "General Reminder"
                            msg += Environment.NewLine & row("Message").ToString
                            dt.Rows.Add(msg)
                    End Select
                Next
            End If
        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Runs on the UI thread. The flag is cleared even on error, so handlers are not added again;
    ''' on error the grid keeps its previous data.
    ''' </summary>
    Private Sub taskcall_WorkerCompleted(ByVal sender As Object, ByVal e As RunWorkerCompletedEventArgs)
        loadGeneral = False
        If e.Error IsNot Nothing Then Exit Sub
        GeneralGrid.DataSource = dt
        GeneralGrid.Refresh()
        ' The grid is rebound even when hidden, but the label and the shared NoRecordsImage only
        ' change while the general tab is showing.
        If tab <> "General" Then Exit Sub
        If dt.Rows.Count > 0 Then
            ClearAllLabel.Visible = True
            NoRecordsImage.Visible = False
        Else
            ClearAllLabel.Visible = False
            NoRecordsImage.Visible = True
        End If

    End Sub

    Private Sub DataGridView1_DataBindingComplete(ByVal sender As Object, ByVal e As DataGridViewBindingCompleteEventArgs) Handles GeneralGrid.DataBindingComplete
        ' Rebinding would otherwise leave the first row selected.
        GeneralGrid.ClearSelection()
    End Sub

    Private Sub DataGridView1_DataError(ByVal sender As Object, ByVal e As DataGridViewDataErrorEventArgs) Handles GeneralGrid.DataError
        Dim ErrorTransmit As NumericTypes = New NumericTypes
        ErrorTransmit.Execute(New Object() {Me, sender, e}, 2572902)
    End Sub

    ''' <summary>
    ''' Hover highlight uses a light grey row with black text. The leave handler restores dark grey
    ''' with white text.
    ''' </summary>
    Private Sub datagrid_CellMouseEnter(sender As Object, e As DataGridViewCellEventArgs) Handles GeneralGrid.CellMouseEnter
        ' Header cells report a row index of -1 and have no row to style.
        If e.RowIndex < 0 Then Exit Sub
        GeneralGrid.Rows(e.RowIndex).DefaultCellStyle.ForeColor = Color.Black
        GeneralGrid.Rows(e.RowIndex).DefaultCellStyle.BackColor = Color.FromArgb(224, 224, 224)
    End Sub

    Private Sub datagrid_CellMouseLeave(sender As Object, e As DataGridViewCellEventArgs) Handles GeneralGrid.CellMouseLeave
        If e.RowIndex < 0 Then Exit Sub
        GeneralGrid.Rows(e.RowIndex).DefaultCellStyle.ForeColor = Color.White
        GeneralGrid.Rows(e.RowIndex).DefaultCellStyle.BackColor = Color.FromArgb(67, 67, 67)
    End Sub

    ''' <summary>
    ''' Dismisses every reminder dated today, with no Reference or Dismissed filter, so client-tab
    ''' reminders are dismissed as well.
    ''' </summary>
    Private Sub ClearAllLabel_Click(sender As Object, e As EventArgs) Handles ClearAllLabel.Click
        Dim sqlquery As String = String.Empty
        sqlquery += "UPDATE ReminderRegister SET Dismissed = @Dismissed WHERE DATEDIFF(day, ReminderDate, @ReminderDate) = 0"

        Using con As SqlCeConnection = New SqlCeConnection(mysqlcon)
            con.Open()
            ' The update runs in an explicit transaction; CommitMode.Immediate flushes the commit
            ' to disk before the grid is reloaded.
            Dim SqlTran As SqlCeTransaction = con.BeginTransaction

            Using cmd As New SqlCeCommand()
                cmd.Transaction = SqlTran
                cmd.Connection = con
                cmd.CommandType = CommandType.Text
                cmd.CommandText = sqlquery
                With cmd
                    .Parameters.AddWithValue("@Dismissed", True)
                    .Parameters.Add("@ReminderDate", SqlDbType.DateTime).Value = Now.Date
                End With
                Try
                    cmd.ExecuteNonQuery()
                    SqlTran.Commit(CommitMode.Immediate)
                    con.Close()
                    DatabaseLogging.LogEvent("Reminder dismissed successfully", "User", "Reminder Clear All")
                    ' The reload happens after the commit so the grid comes back empty, and the
                    ' dashboard's summary is refreshed as well.
                    fillgrid()
                    My.Forms.DashboardForm.RefreshInvoiceSummary()
                Catch ex As Exception
                    ' If the rollback also fails, that error is logged and the method returns;
                    ' Using still disposes the connection.
                    Try
                        SqlTran.Rollback()
                    Catch ex2 As Exception
                        DatabaseLogging.LogEvent(ex2.ToString.Substring(0, 250), "Error", "Reminder Clear All RB")
                        Exit Sub
                    End Try
                    If con.State = ConnectionState.Open Then
                        con.Close()
                    End If
                    DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Reminder Clear All")
                    Exit Sub
                End Try
            End Using
        End Using
    End Sub

    ''' <summary>
    ''' Mirrors fillgrid for the client grid, with its own busy check and first-load flag.
    ''' </summary>
    Private Sub fillgridClient()
        If conworkerc.IsBusy Then Exit Sub
        If loadClient Then
            AddHandler conworkerc.DoWork, AddressOf taskcallc_DoWork
            AddHandler conworkerc.RunWorkerCompleted, AddressOf taskcallc_WorkerCompleted
        End If
        conworkerc.WorkerSupportsCancellation = True
        conworkerc.RunWorkerAsync()
    End Sub

    Private Sub taskcallc_DoWork(ByVal sender As Object, ByVal e As DoWorkEventArgs)
        Dim cdt As DataTable = New DataTable
        Dim msg As String = String.Empty
        Using con As SqlCeConnection = New SqlCeConnection(mysqlcon)
            ' The reference type is filtered in SQL, so every returned row is a client-dashboard
            ' reminder.
            Using cmd As SqlCeCommand = New SqlCeCommand("SELECT FullName, Message, Reference, ReferenceId from ReminderRegister WHERE Reference = 'CLIENT DASHBOARD' and Dismissed = @Dismissed and DATEDIFF(day, ReminderDate, @ReminderDate) = 0 Order By Id Desc", con)
                With cmd
                    .Parameters.AddWithValue("@ReminderDate", Now.Date)
                    .Parameters.AddWithValue("@Dismissed", False)
                End With

                Using da As SqlCeDataAdapter = New SqlCeDataAdapter(cmd)
                    cdt.Clear()
                    da.Fill(cdt)
                End Using
            End Using
        End Using
        dtc = New DataTable
        DataTableintiateC()
        Try
            If cdt.Rows.Count > 0 Then
                For Each row As DataRow In cdt.Rows
                    msg = String.Empty
                    ' Rows with an empty ReferenceId are skipped, as on the general tab, so both
                    ' tabs list the same client reminders.
                    If row("ReferenceId").ToString <> "" Then
                        msg = row("FullName").ToString & " (" & row("ReferenceId").ToString() & ") - Client Reminder"
                        msg += Environment.NewLine & row("Message").ToString
                        dtc.Rows.Add(msg)
                    End If
                Next
            End If
        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Clear All stays hidden on the client tab, so only the empty-state image is toggled here.
    ''' </summary>
    Private Sub taskcallc_WorkerCompleted(ByVal sender As Object, ByVal e As RunWorkerCompletedEventArgs)
        loadClient = False
        If e.Error IsNot Nothing Then Exit Sub
        ClientGrid.DataSource = dtc
        ClientGrid.Refresh()
        ' The image is shared with the general tab, so it only changes while the client tab is
        ' visible.
        If tab <> "Client" Then Exit Sub
        If dtc.Rows.Count > 0 Then
            NoRecordsImage.Visible = False
        Else
            NoRecordsImage.Visible = True
        End If
    End Sub

    Private Sub DataGridView2_DataBindingComplete(ByVal sender As Object, ByVal e As DataGridViewBindingCompleteEventArgs) Handles ClientGrid.DataBindingComplete
        ClientGrid.ClearSelection()
    End Sub

    ''' <summary>
    ''' Formatting errors in the client grid go to the same handler call as the general grid.
    ''' </summary>
    Private Sub DataGridView2_DataError(ByVal sender As Object, ByVal e As DataGridViewDataErrorEventArgs) Handles ClientGrid.DataError
        Dim ErrorTransmit As NumericTypes = New NumericTypes
        ErrorTransmit.Execute(New Object() {Me, sender, e}, 2572902)
    End Sub

    Private Sub datagrid_CellMouseEnter2(sender As Object, e As DataGridViewCellEventArgs) Handles ClientGrid.CellMouseEnter
        ' Header cells report a row index of -1, and the grid uses the same hover colours as the
        ' general grid.
        If e.RowIndex < 0 Then Exit Sub
        ClientGrid.Rows(e.RowIndex).DefaultCellStyle.ForeColor = Color.Black
        ClientGrid.Rows(e.RowIndex).DefaultCellStyle.BackColor = Color.FromArgb(224, 224, 224)
    End Sub

    Private Sub datagrid_CellMouseLeave2(sender As Object, e As DataGridViewCellEventArgs) Handles ClientGrid.CellMouseLeave
        If e.RowIndex < 0 Then Exit Sub
        ClientGrid.Rows(e.RowIndex).DefaultCellStyle.ForeColor = Color.White
        ClientGrid.Rows(e.RowIndex).DefaultCellStyle.BackColor = Color.FromArgb(67, 67, 67)
    End Sub
End Class
