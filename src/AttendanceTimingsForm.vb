' Shows the entry and exit timings of one member or employee for one day, starting from an
' AttendanceRegister row Id that DashboardForm hands over through its DocumentNumber property. On
' load, GetReference reads that row's Reference, ReferenceId and date, and GetReferenceName then
' looks up the person's name to build the window title. LoadAttTimings starts a BackgroundWorker
' that fills TimeInDataTable, and the completion handler binds the table to the grid. If the form
' is closed while the worker is busy, the close is postponed and then finished by the completion
' handler.
Imports System.Data.SqlServerCe

''' <summary>
''' Dialog listing one day's entry and exit times for the register row whose Id is passed in
''' DashboardForm.DocumentNumber.
''' </summary>
Public Class AttendanceTimingsForm

    Private ConnectionString As String = BillingData.GetConnectionString()
    ''' <summary>
    ''' GetReference and GetReferenceName share this connection, each opening and closing it around
    ''' a single query, while the background query uses its own connection.
    ''' </summary>
    Private ConnectionAtt As SqlCeConnection = New SqlCeConnection(ConnectionString)
    Dim ReferenceId As String = String.Empty
    Dim Reference As String = String.Empty
    Dim ReferenceName As String = String.Empty
    Dim DateOfAtt As Date
    ''' <summary>
    ''' Despite its name, this holds the AttendanceRegister row Id, not an employee id.
    ''' </summary>
    Dim EmpId As String = String.Empty
    Dim TimeInDataTable As New DataTable
    ''' <summary>
    ''' Set when a close is requested during a search, so that RunWorkerCompleted closes the form
    ''' instead of showing results.
    ''' </summary>
    Dim isCanceled As Boolean = False

    Private Sub frmreportattendancetimings_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Icon = Icon.ExtractAssociatedIcon(Application.ExecutablePath)

        If My.Forms.DashboardForm.DocumentNumber <> String.Empty Then

            'Get Reference 
            EmpId = My.Forms.DashboardForm.DocumentNumber
            ' The hand-off value is cleared right away so that a later opening of this form does
            ' not reuse the same row Id.
            My.Forms.DashboardForm.DocumentNumber = String.Empty

            GetReference()
            ' An unknown or empty Reference stops here, before GetReferenceName, whose query text
            ' is chosen only for these two values.
            If Reference <> "MEMBER" AndAlso Reference <> "EMPLOYEE" Then
                Me.Close()
                Exit Sub
            End If
            GetReferenceName()

            'Set Header
            If Reference = "MEMBER" Then
                ' The title follows the pattern "Name (Id) - (dd-MMM-yyyy) Visit Timings", and the
                ' word "Visit" is what tells members apart from employees.
                Me.Text = ReferenceName & " (" & ReferenceId & ") " & "- " & "(" & Format(DateOfAtt, "dd-MMM-yyyy") & ")" & " " & "Visit Timings"
            End If
            If Reference = "EMPLOYEE" Then
                Me.Text = ReferenceName & " (" & ReferenceId & ") " & "- " & "(" & Format(DateOfAtt, "dd-MMM-yyyy") & ")" & " " & "Attendance Timings"
            End If

            LoadAttTimings()
        Else
            Me.Close()
        End If
    End Sub

    Private Sub GetReference()
        ConnectionAtt.Open()
        Dim CmdSelFees As String = "Select Reference, ReferenceId, AttDate from AttendanceRegister where Id = @Id"
        Dim qu As New SqlCeCommand(CmdSelFees, ConnectionAtt)
        qu.Parameters.AddWithValue("Id", EmpId)
        Dim reader As SqlCeDataReader = qu.ExecuteReader()
        ' When no row matches, Close is requested but the method carries on, leaving Reference
        ' empty so that the check in Load also closes the form. A null AttDate leaves DateOfAtt at
        ' its default value.
        If reader.Read() Then
            If reader("Reference") IsNot DBNull.Value Then
                Reference = reader("Reference").ToString
            Else
                Reference = String.Empty
            End If
            If reader("ReferenceId") IsNot DBNull.Value Then
                ReferenceId = reader("ReferenceId").ToString
            Else
                ReferenceId = String.Empty
            End If
            If reader("AttDate") IsNot DBNull.Value Then
                DateOfAtt = CDate(reader("AttDate"))
            End If
        Else
            Me.Close()
        End If
        reader.Close()
        ConnectionAtt.Close()
    End Sub

    Private Sub GetReferenceName()
        ConnectionAtt.Open()
        Dim CmdSelFees As String = String.Empty
        If Reference = "MEMBER" Then
            CmdSelFees = "Select FullName from MemberRegister where MemId = @Id"
        End If
        If Reference = "EMPLOYEE" Then
            CmdSelFees = "Select EmpName from EmployeeRegister where EmpId = @Id"
        End If

        Dim qu As New SqlCeCommand(CmdSelFees, ConnectionAtt)
        qu.Parameters.AddWithValue("Id", ReferenceId)
        Dim reader As SqlCeDataReader = qu.ExecuteReader()
        ' With no matching person, ReferenceName keeps its previous (empty) value and Close is
        ' requested.
        If reader.Read() Then
            If Reference = "MEMBER" Then
                If reader("FullName") IsNot DBNull.Value Then
                    ReferenceName = reader("FullName").ToString
                Else
                    ReferenceName = String.Empty
                End If
            End If
            If Reference = "EMPLOYEE" Then
                If reader("EmpName") IsNot DBNull.Value Then
                    ReferenceName = reader("EmpName").ToString
                Else
                    ReferenceName = String.Empty
                End If
            End If
        Else
            Me.Close()
        End If
        reader.Close()
        ConnectionAtt.Close()
    End Sub

    Public Sub LoadAttTimings()
        ' Only one search can run at a time. The grid and the no-records image stay hidden until
        ' RunWorkerCompleted picks which one to show.
        If (BackgroundSearch.IsBusy <> True) Then
            LoadingImage.Visible = True
            NoRecordsImage.Visible = False
            TimingsGrid.Visible = False
            BackgroundSearch.RunWorkerAsync()
        Else
            MessageBox.Show("Please wait....application busy in previous command!! Try Again", "Oops", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If
    End Sub

    Private Sub BackgroundSearch_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundSearch.DoWork
        Using connection As New SqlCeConnection(ConnectionString)
            ' DATEDIFF by day equal to 0 matches any time on the same calendar day as DateOfAtt.
            ' Ordering by Id keeps the punches in the order they were recorded.
            Using command As New SqlCeCommand("SELECT EntryTime, ExitTime, EntryType, ExitType, EntryMachineId, ExitMachineId from AttendanceTimings where ReferenceId = @ReferenceId and Reference = @Reference and DATEDIFF(day, AttDate, @AttDate)= 0 Order By Id ASC", connection)
                With command
                    .Parameters.AddWithValue("@Reference", Reference)
                    .Parameters.AddWithValue("@ReferenceId", ReferenceId)
                    .Parameters.AddWithValue("AttDate", DateOfAtt)
                End With
                Using adapter As New SqlCeDataAdapter(command)
                    ' The shared table is cleared before filling, so running the search again
                    ' replaces its rows instead of adding to them.
                    TimeInDataTable.Clear()
                    adapter.Fill(TimeInDataTable)
                End Using
            End Using
        End Using
    End Sub

    Private Sub BackgroundSearch_RunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundSearch.RunWorkerCompleted
        ' This branch runs after a deferred close. By now the worker has finished, so this Close
        ' is not blocked again by FormClosing.
        If isCanceled = True Then
            Me.Close()
            isCanceled = False
        Else
            LoadingImage.Visible = False
            If TimeInDataTable.Rows.Count <= 0 Then
                NoRecordsImage.Visible = True
                TimingsGrid.Visible = False
            Else
                NoRecordsImage.Visible = False
                TimingsGrid.Visible = True
            End If

            ' The row height is set before binding so that the rows created from the table use it.
            TimingsGrid.RowTemplate.Height = 35
            TimingsGrid.DataSource = TimeInDataTable
            TimingsGrid.ClearSelection()
        End If
    End Sub

    Private Sub TimingsGrid_RowPrePaint(ByVal sender As Object, ByVal e As DataGridViewRowPrePaintEventArgs) Handles TimingsGrid.RowPrePaint
        ' Writes a 1-based row number into the first column, so row index 0 shows 1. The value is
        ' written only when it differs, which avoids changing a cell, and causing another repaint,
        ' on every paint.
        If (e.RowIndex >= 0) AndAlso Not Equals(TimingsGrid.Rows(e.RowIndex).Cells(0).Value, e.RowIndex + 1) Then
            If Not Equals(TimingsGrid.Rows(e.RowIndex).Cells(0).Value, e.RowIndex + 1) Then TimingsGrid.Rows(e.RowIndex).Cells(0).Value = e.RowIndex + 1
        End If
    End Sub

    Private Sub frmGetAge_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' DoWork never checks for cancellation, so the query still runs to the end. Cancelling the
        ' close and disabling the form keeps the table alive until RunWorkerCompleted closes it.
        If BackgroundSearch.IsBusy Then
            isCanceled = True
            If BackgroundSearch.IsBusy Then
                BackgroundSearch.CancelAsync()
                e.Cancel = True
                Me.Enabled = False
            End If
        End If
    End Sub

    Private Sub KeyEventFormKeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
            e.Handled = True
        End If
    End Sub
End Class
