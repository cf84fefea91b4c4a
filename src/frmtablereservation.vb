' Edits one table reservation stored in a SQL Server Compact database. On load the form either
' starts a new booking with the time rounded up to the next quarter hour or, when the search form
' has handed over a selected Id, fills the fields from that row and relabels the button as Update.
' Saving validates the required fields, then runs an INSERT or UPDATE in a transaction on a fresh
' connection; for a new row it reads the generated identity before committing. The Cancel and
' Arrived links use the same transaction pattern to change only Status on the loaded row.
' reservationId and sourcePage are set once in Load and decide which statement runs and whether
' the search form is refreshed and given a message afterwards.
Imports System.Data.SqlServerCe

Public Class frmtablereservation
    ' Get File Path
    Dim path As String = BillingData.GetConnectionString()

    ' MDB Connection 
    Dim con As New SqlCeConnection(path)

    ' Declaration
    Dim reservationId As String = String.Empty, tempValue As String = String.Empty
    ''' <summary>
    ''' Holds the caller name taken from DashboardForm.CallerForm in Load. After a write,
    ''' "Reservation Search" selects the path that refreshes the search form, sends it a message and
    ''' closes this form.
    ''' </summary>
    Dim sourcePage As String = String.Empty

    ' Create Dataview
    Dim strbuilder As New System.Text.StringBuilder
    Dim strbuilder1 As New System.Text.StringBuilder


    ''' <summary>
    ''' Friend so the opening code can set it before the form loads; it is read only in Load to
    ''' switch the back color and the save button color.
    ''' </summary>
    Friend _isDarkMode As Boolean = False

    ''' <summary>
    ''' Puts default values in the date and time pickers, then takes the one-shot handoff values
    ''' from the search and dashboard forms, which decide between add and update mode.
    ''' </summary>
    Private Sub frmtablereservation_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        ' set icon dynamically
        Me.Icon = System.Drawing.Icon.ExtractAssociatedIcon(Application.ExecutablePath)
        'text
        Me.Text = "Add Table Reservation"
        'current values
        DtpDate.Value = Now
        CmbHour.SelectedItem = Now.Hour.ToString("00")
        Dim mins As Integer = Now.Minute
        ' The minute is rounded up to a quarter hour by range checks that overlap at their edges,
        ' so the last matching check wins. For example, 15 matches both the first and second
        ' checks and ends as "30", and 30 ends as "45".
        If mins >= 0 And mins <= 15 Then
            CmbMin.SelectedItem = "15"
        End If
        If mins >= 15 And mins <= 30 Then
            CmbMin.SelectedItem = "30"
        End If
        If mins >= 30 And mins <= 45 Then
            CmbMin.SelectedItem = "45"
        End If
        ' From 45 to 59 the minute wraps to "00" and the hour moves forward one. Because the date
        ' picker is set from Now.AddHours(1), 23:50 becomes the next day at hour "00".
        If mins >= 45 And mins <= 59 Then
            CmbMin.SelectedItem = "00"
            DtpDate.Value = Now.AddHours(1)
            CmbHour.SelectedItem = DtpDate.Value.Hour.ToString("00")
        End If
        ' Modify
        If ReservationSearchForm.SelectedId <> String.Empty Then
            reservationId = ReservationSearchForm.SelectedId
            ReservationSearchForm.SelectedId = String.Empty
            'old page query 
            sourcePage = DashboardForm.CallerForm
            DashboardForm.CallerForm = String.Empty

            BtnSave.Text = "Update"
            LoadReservation(reservationId)
        ElseIf DashboardForm.CallerForm <> String.Empty Then
            sourcePage = DashboardForm.CallerForm
            DashboardForm.CallerForm = String.Empty
        End If
        If _isDarkMode = True Then
            'color
            Me.BackColor = Color.DarkGray
            BtnSave.BackColor = Color.FromArgb(8, 53, 81)
        End If
    End Sub

    ''' <summary>
    ''' Reads one non-deleted row by Id into the controls. If no row matches, the fields keep the
    ''' defaults set in Load and the Cancel and Arrived links stay as they were.
    ''' </summary>
    Private Sub LoadReservation(ByVal id As String)
        con.Open()

        Dim strquery As String
        Dim sdr As SqlCeDataReader

        Dim min2 As String = String.Empty
        Dim h1 As String = String.Empty

        strquery = "Select * from TableReservation where Deleted = 0 and Id = @Id"
        Dim scmd As New SqlCeCommand(strquery, con)
        scmd.Parameters.AddWithValue("Id", id)

        sdr = scmd.ExecuteReader()

        If sdr.Read() Then
            'bookingtime
            If sdr("BookingTime") IsNot DBNull.Value Then
                ' Expects BookingTime in the "HH:MM" form that BtnSave_Click writes. For example,
                ' "09:30" gives hour "09" from characters 0–1 and minute "30" from characters 3–4.
                h1 = sdr("BookingTime").ToString.Substring(0, 2)
                min2 = sdr("BookingTime").ToString.Substring(3, 2)
                CmbHour.SelectedItem = h1
                CmbMin.SelectedItem = min2
            End If
            'bookingdate
            If sdr("BookingDate") IsNot DBNull.Value Then
                DtpDate.Value = CDate(sdr("BookingDate"))
            End If
            'clientname
            If sdr("ClientName") IsNot DBNull.Value Then
                TxtName.Text = (sdr("ClientName")).ToString
            End If
            'contactno
            If sdr("ContactNo") IsNot DBNull.Value Then
                TxtContactNo.Text = (sdr("ContactNo")).ToString
            End If
            'pax
            If sdr("PAX") IsNot DBNull.Value Then
                TxtNoOfPersons.Text = (sdr("PAX")).ToString
            End If
            'specialnotes
            If sdr("SpecialNotes") IsNot DBNull.Value Then
                TxtNotes.Text = (sdr("SpecialNotes")).ToString
            End If
            'cancel
            If sdr("Status") IsNot DBNull.Value Then
                ' The Cancel and Arrived links are made visible here, and only when Status is
                ' exactly "PENDING", so a row that is already cancelled or arrived shows neither
                ' link.
                If (sdr("Status")).ToString = "PENDING" Then
                    BtnCancel.Visible = True
                    BtnArrived.Visible = True
                End If
            End If
        End If
        ' The reader is closed before the shared connection, which is then free to be opened again
        ' if this method is called later.
        sdr.Close()
        con.Close()
        'date
        DtpDate.Focus()
    End Sub

    ''' Number Only textbox
    Private Sub TxtNoOfPersons_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TxtNoOfPersons.KeyPress

        ' Accepts only digits and control keys such as Backspace. Pasted text does not raise
        ' KeyPress, so it is not filtered here.
        If Not Char.IsNumber(e.KeyChar) AndAlso Not Char.IsControl(e.KeyChar) Then

            ' Stop the character from being entered into the control.

            e.Handled = True

        End If

    End Sub
    Private Sub TxtContactNo_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TxtContactNo.KeyPress
        If Not Char.IsNumber(e.KeyChar) AndAlso Not Char.IsControl(e.KeyChar) Then
            ' Stop the character from being entered into the control.
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Trims the name and converts it to title case in place. It runs when the box loses focus and
    ''' again at the start of saving, so the value written to the database is always the formatted
    ''' one.
    ''' </summary>
    Private Sub FormatName()
        TxtName.Text = AppUtilities.ToTitleCase(Trim((TxtName.Text)))
    End Sub

    Private Sub TxtName_LostFocus(sender As Object, e As EventArgs) Handles TxtName.LostFocus
        FormatName()
    End Sub

    ''' <summary>
    ''' Leave and LostFocus both call FormatName, so the name is normalized however focus leaves the
    ''' box.
    ''' </summary>
    Private Sub TxtName_Leave(sender As Object, e As EventArgs) Handles TxtName.Leave
        FormatName()
    End Sub

    ''' <summary>
    ''' Checks rights, validates the fields, optionally asks for confirmation, then writes the row.
    ''' reservationId chooses between UPDATE and INSERT, and sourcePage chooses how to report
    ''' success.
    ''' </summary>
    Private Sub BtnSave_Click(sender As Object, e As EventArgs) Handles BtnSave.Click
        ' Access Validation
        If UserRights.IsAllowed("invoice", "Add") = False Then
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        'Data Validation
        FormatName()
        ' Each of the three required fields has its own error marker that is set to show or hide.
        ' When any field is blank, the save branch below never runs, whatever the confirmation
        ' setting.
        If Trim(TxtName.Text) = "" OrElse Trim(TxtContactNo.Text) = "" OrElse Trim(TxtNoOfPersons.Text) = "" Then
            If Trim(TxtName.Text) = "" Then
                ErrorName.Visible = True
            Else
                ErrorName.Visible = False
            End If
            If Trim(TxtContactNo.Text) = "" Then
                ErrorPhone.Visible = True
            Else
                ErrorPhone.Visible = False
            End If
            If Trim(TxtNoOfPersons.Text) = "" Then
                ErrorPersons.Visible = True
            Else
                ErrorPersons.Visible = False
            End If

            ' The "required fields" message appears only when ConfirmActions is on. With it off, a
            ' blank field only shows its marker and the handler ends without saving.
            If DashboardForm.ConfirmActions = True Then
                MessageBox.Show("Please enter all required fields!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If
        Else
            ErrorName.Visible = False
            ErrorPersons.Visible = False
            ErrorPhone.Visible = False

            'contactno
            If Trim(TxtContactNo.Text) <> "" And Val(Trim(TxtContactNo.Text)) >= 6000000000 Then
                If AppUtilities.IsValidMobileNumber(Trim(TxtContactNo.Text)) = False Then
                    ErrorPhone.Visible = True
                    MessageBox.Show("Invalid Mobile Number Format!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    TxtContactNo.Focus()
                    Exit Sub
                Else
                    ErrorPhone.Visible = False
                End If
            End If
            ' specify string
            Dim ErrorMessage As String
            If reservationId <> String.Empty Then
                If DashboardForm.ConfirmActions = True Then
                    If MessageBox.Show("Are you sure to update table reservation?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = vbNo Then
                        Exit Sub
                    End If
                End If
            Else
                If DashboardForm.ConfirmActions = True Then
                    If MessageBox.Show("Are you sure to save table reservation?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = vbNo Then
                        Exit Sub
                    End If
                End If
            End If

            'variable
            Dim MyRowId As String = String.Empty
            ' Builds the "HH:MM" string that LoadReservation later splits by position, so both
            ' combo boxes must hold two-character items.
            Dim time1 As String = CmbHour.SelectedItem & ":" & CmbMin.SelectedItem
            Dim name As String = Trim(TxtName.Text)
            Dim contactno As String = Trim(TxtContactNo.Text)
            Dim pax As String = Trim(TxtNoOfPersons.Text)
            Dim notes As String = Trim(TxtNotes.Text)

            Dim insertUpdateString As String = String.Empty
            ' The update leaves Status unchanged and records the editor in UpdatedBy/UpdatedOn.
            ' The insert always starts a row as "PENDING" and fills CreatedBy/CreatedOn instead.
            If reservationId <> String.Empty Then
                insertUpdateString = insertUpdateString & "Update TableReservation set BookingDate = @BookingDate, BookingTime = @BookingTime, ClientName = @ClientName, ContactNo = @ContactNo, PAX = @PAX, SpecialNotes = @SpecialNotes, UpdatedBy = @CreatedBy, UpdatedOn = @CreatedOn "
                insertUpdateString = insertUpdateString & "where Id = @Id"
            Else
                insertUpdateString = insertUpdateString & "INSERT INTO TableReservation (BookingDate, BookingTime, ClientName, ContactNo, PAX, SpecialNotes, Status, CreatedBy, CreatedOn) "
                insertUpdateString = insertUpdateString & "VALUES (@BookingDate, @BookingTime, @ClientName, @ContactNo, @PAX, @SpecialNotes, @Status, @CreatedBy, @CreatedOn)"
            End If

            ' A new connection per save keeps the transaction separate from the form-level
            ' connection that LoadReservation uses.
            Using connection As New SqlCeConnection(path)
                connection.Open()
                'transaction
                Dim tr As SqlCeTransaction

                ' Start a local transaction.
                tr = connection.BeginTransaction()

                Using command As New SqlCeCommand()
                    command.Transaction = tr
                    command.Connection = connection
                    command.CommandType = CommandType.Text
                    command.CommandText = insertUpdateString

                    With command
                        ' One parameter set serves both statements, so @Id and @Status are bound
                        ' whether the INSERT or the UPDATE text is used.
                        .Parameters.AddWithValue("@Id", reservationId)
                        ' The value passed to AddWithValue is replaced at once by the date part
                        ' only, so the time of day is stored only in BookingTime.
                        .Parameters.AddWithValue("@BookingDate", SqlDbType.DateTime).Value = DtpDate.Value.Date
                        .Parameters.AddWithValue("@BookingTime", time1)
                        .Parameters.AddWithValue("@ClientName", name)
                        .Parameters.AddWithValue("@ContactNo", contactno)
                        .Parameters.AddWithValue("@PAX", pax)
                        .Parameters.AddWithValue("@SpecialNotes", notes)
                        .Parameters.AddWithValue("@Status", "PENDING")
                        .Parameters.AddWithValue("@CreatedBy", Defaults.CompanyName)
                        ' The same @CreatedBy and @CreatedOn values fill UpdatedBy and UpdatedOn
                        ' in the UPDATE text.
                        .Parameters.Add("@CreatedOn", SqlDbType.DateTime).Value = Now
                    End With
                    Try
                        command.ExecuteNonQuery()

                        'commit
                        If reservationId = String.Empty Then
                            ' The identity is read on the same connection and inside the open
                            ' transaction, before the commit, so it belongs to the row this INSERT
                            ' just created.
                            command.CommandText = "Select @@IDENTITY"
                            MyRowId = Convert.ToInt32((command.ExecuteScalar))
                        Else
                            'existing reservation
                            MyRowId = reservationId
                        End If

                        ' CommitMode.Immediate writes the change to the database file when the
                        ' commit returns, before the search form reloads its list.
                        tr.Commit(CommitMode.Immediate)

                        connection.Close()
                        tr.Dispose()
                        command.Dispose()
                        connection.Dispose()

                        ' Saves opened from the search page refresh that page, show their message
                        ' there and close this form. Any other save, including an update, logs a
                        ' "New ... saved" event and shows a message box.
                        If reservationId = String.Empty And sourcePage = "Reservation Search" Then
                            'search page refresh
                            ReservationSearchForm.ReloadReservations()
                            'Reminder
                            DatabaseLogging.LogEvent(String.Format("Table reservation ID : '{0}' added successfully", MyRowId), "User", "Reservation Save 1")
                            'confirm message
                            ReservationSearchForm.ShowMessage(String.Format("You successfully added new table reservation for '{0}'!!", name))
                            'close
                            ReservationSearchForm.Focus()
                            Me.Close()
                        ElseIf reservationId <> String.Empty And sourcePage = "Reservation Search" Then
                            'search page refresh
                            ReservationSearchForm.ReloadReservations()
                            'Reminder
                            DatabaseLogging.LogEvent(String.Format("Table reservation ID : '{0}' updated successfully", MyRowId), "User", "Reservation Save 1")
                            'confirm message
                            ReservationSearchForm.ShowMessage(String.Format("You successfully updated new table reservation for '{0}'!!", name))
                            'close
                            ReservationSearchForm.Focus()
                            Me.Close()
                        Else
                            'Reminder
                            DatabaseLogging.LogEvent(String.Format("New table reservation ID '{0}' saved successfully", MyRowId), "User", "Reservation Save")
                            MessageBox.Show("New Table Reservation Saved Successfully", "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
                            Me.Close()
                        End If

                    Catch ex2 As Exception
                        ' Rollback transaction
                        Try
                            ' If rolling back throws, that second error is logged under
                            ' "Reservation Save RB" and the handler returns; the original save
                            ' error is then not logged.
                            tr.Rollback()
                            tr.Dispose()
                            command.Dispose()
                            connection.Dispose()
                        Catch ex3 As Exception
                            ErrorMessage = ex3.ToString
                            'Reminder
                            DatabaseLogging.LogEvent(ErrorMessage.Substring(0, 250), "Error", "Reservation Save RB")
                            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Exit Sub
                        End Try

                        ' The connection is closed only if it is still open, and the objects are
                        ' disposed before the error is shown and logged.
                        If connection.State = ConnectionState.Open Then
                            connection.Close()
                        End If
                        tr.Dispose()
                        command.Dispose()
                        connection.Dispose()
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        'error
                        ErrorMessage = ex2.ToString
                        'Reminder
                        DatabaseLogging.LogEvent(ErrorMessage.Substring(0, 250), "Error", "Reservation Save")
                        Exit Sub
                    End Try
                End Using
            End Using
        End If
    End Sub

    ''' <summary>
    ''' Escape closes the form, returning focus to the search form when that form is the owner.
    ''' Ctrl+S runs the same path as clicking Save, including its rights check and confirmation
    ''' prompt.
    ''' </summary>
    Private Sub frmtablereservation_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        'close detail form
        If e.KeyCode = Keys.Escape Then
            If Owner IsNot Nothing Then
                If Owner.Name = "frmsearchtablereservation" Then
                    ReservationSearchForm.Focus()
                End If
            End If
            Me.Close()
            e.Handled = True
            'save / update
        ElseIf e.KeyCode = Keys.S AndAlso e.Modifiers = Keys.Control Then
            BtnSave.PerformClick()
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Runs on every close, including the Me.Close calls after a successful write, so focus goes
    ''' back to the search form whenever it owns this form.
    ''' </summary>
    Private Sub frmtablereservation_Closing(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        If Owner IsNot Nothing Then
            If Owner.Name = "frmsearchtablereservation" Then
                ReservationSearchForm.Focus()
            End If
        End If
    End Sub

    ' date time picker block keyboard shortcuts
    Private Sub DtpDate_KeyDown(sender As Object, e As KeyEventArgs) Handles DtpDate.KeyDown
        ' Home, End and the Up/Down arrows are swallowed so the keyboard cannot move the selected
        ' date; the date changes only through the picker itself.
        If e.KeyCode = Keys.Home OrElse e.KeyCode = Keys.End OrElse e.KeyCode = Keys.Down OrElse e.KeyCode = Keys.Up Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Sets Status to "CANCELLED" on the loaded row, using the same rights check, confirmation
    ''' prompt and transaction pattern as saving. The link is shown only for pending rows loaded by
    ''' LoadReservation.
    ''' </summary>
    Private Sub BtnCancel_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles BtnCancel.LinkClicked
        ' Access Validation
        If UserRights.IsAllowed("invoice", "Update") = False Then
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        If DashboardForm.ConfirmActions = True Then
            If MessageBox.Show("Are you sure to cancel table reservation?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = vbNo Then
                Exit Sub
            End If
        End If

        'variable
        Dim insertUpdateString As String = String.Empty

        'update
        insertUpdateString = insertUpdateString & "Update TableReservation set Status = @Status, UpdatedBy = @CreatedBy, UpdatedOn = @CreatedOn "
        insertUpdateString = insertUpdateString & "where Id = @Id"

        Using connection As New SqlCeConnection(path)
            connection.Open()
            'transaction
            Dim tr As SqlCeTransaction

            ' Start a local transaction.
            tr = connection.BeginTransaction()

            Using command As New SqlCeCommand()
                command.Transaction = tr
                command.Connection = connection
                command.CommandType = CommandType.Text
                command.CommandText = insertUpdateString

                With command
                    .Parameters.AddWithValue("@Id", reservationId)
                    .Parameters.AddWithValue("@Status", "CANCELLED")
                    .Parameters.AddWithValue("@CreatedBy", Defaults.CompanyName)
                    .Parameters.Add("@CreatedOn", SqlDbType.DateTime).Value = Now
                End With
                Try
                    command.ExecuteNonQuery()
                    'commit
                    tr.Commit(CommitMode.Immediate)
                    connection.Close()
                    tr.Dispose()
                    command.Dispose()
                    connection.Dispose()

                    ' Only when the form came from the search page does it refresh that page, log,
                    ' show the message and close. From any other caller the change is committed
                    ' and the form stays open with no message.
                    If reservationId <> String.Empty And sourcePage = "Reservation Search" Then
                        'search page refresh
                        ReservationSearchForm.ReloadReservations()
                        'Reminder
                        DatabaseLogging.LogEvent(String.Format("Table reservation ID : '{0}' cancelled successfully", reservationId), "User", "Reservation C 1")
                        'confirm message
                        ReservationSearchForm.ShowMessage(String.Format("You successfully cancelled table reservation of '{0}'!!", Trim(TxtName.Text)))
                        'close
                        ReservationSearchForm.Focus()
                        Me.Close()
                    End If
                    ' Returning here keeps the success path from reaching the error handling
                    ' below.
                    Exit Sub
                Catch ex2 As Exception
                    ' Rollback transaction
                    Try
                        tr.Rollback()
                        tr.Dispose()
                        command.Dispose()
                        connection.Dispose()
                    Catch ex3 As Exception
                        Dim ErrorMessage As String = ex3.ToString
                        'reminder
                        DatabaseLogging.LogEvent(ErrorMessage.Substring(0, 250), "Error", "Reservation C RB")
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    End Try
                    If connection.State = ConnectionState.Open Then
                        connection.Close()
                    End If
                    tr.Dispose()
                    command.Dispose()
                    connection.Dispose()
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    'reminder
                    DatabaseLogging.LogEvent(ex2.ToString.Substring(0, 250), "Error", "Reservation C")
                    Exit Sub
                End Try
            End Using
        End Using
    End Sub

    ''' <summary>
    ''' Sets Status to "ARRIVED" on the loaded row. It follows the same steps as
    ''' BtnCancel_LinkClicked and differs only in the status value, the prompt and message text, and
    ''' the log sources.
    ''' </summary>
    Private Sub BtnArrived_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles BtnArrived.LinkClicked
        ' Access Validation
        If UserRights.IsAllowed("invoice", "Update") = False Then
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        If DashboardForm.ConfirmActions = True Then
            If MessageBox.Show("Are you sure to update table reservation status?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = vbNo Then
                Exit Sub
            End If
        End If

        'variable
        Dim insertUpdateString As String = String.Empty

        'update
        insertUpdateString = insertUpdateString & "Update TableReservation set Status = @Status, UpdatedBy = @CreatedBy, UpdatedOn = @CreatedOn "
        insertUpdateString = insertUpdateString & "where Id = @Id"

        Using connection As New SqlCeConnection(path)
            connection.Open()
            'transaction
            Dim tr As SqlCeTransaction

            ' Start a local transaction.
            tr = connection.BeginTransaction()

            Using command As New SqlCeCommand()
                command.Transaction = tr
                command.Connection = connection
                command.CommandType = CommandType.Text
                command.CommandText = insertUpdateString

                With command
                    .Parameters.AddWithValue("@Id", reservationId)
                    .Parameters.AddWithValue("@Status", "ARRIVED")
                    .Parameters.AddWithValue("@CreatedBy", Defaults.CompanyName)
                    .Parameters.Add("@CreatedOn", SqlDbType.DateTime).Value = Now
                End With
                Try
                    command.ExecuteNonQuery()

                    'commit
                    tr.Commit(CommitMode.Immediate)

                    connection.Close()
                    tr.Dispose()
                    command.Dispose()
                    connection.Dispose()

                    ' Success is reported only to the search page; from any other caller the row
                    ' is updated silently and the form stays open.
                    If reservationId <> String.Empty And sourcePage = "Reservation Search" Then
                        'search page refresh
                        ReservationSearchForm.ReloadReservations()
                        'Reminder
                        DatabaseLogging.LogEvent(String.Format("Table reservation ID : '{0}' arrived successfully", reservationId), "User", "Reservation A 1")
                        'confirm message
                        ReservationSearchForm.ShowMessage(String.Format("You successfully mark table reservation of '{0}' as 'ARRIVED'!!", Trim(TxtName.Text)))
                        'close
                        ReservationSearchForm.Focus()
                        Me.Close()
                    End If
                    Exit Sub
                Catch ex2 As Exception
                    ' Rollback transaction
                    Try
                        tr.Rollback()
                        tr.Dispose()
                        command.Dispose()
                        connection.Dispose()
                    Catch ex3 As Exception
                        Dim ErrorMessage As String = ex3.ToString
                        'reminder
                        DatabaseLogging.LogEvent(ErrorMessage.Substring(0, 250), "Error", "Reservation A RB")
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    End Try
                    If connection.State = ConnectionState.Open Then
                        connection.Close()
                    End If
                    tr.Dispose()
                    command.Dispose()
                    connection.Dispose()
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    'reminder
                    DatabaseLogging.LogEvent(ex2.ToString.Substring(0, 250), "Error", "Reservation A")
                    Exit Sub
                End Try
            End Using
        End Using
    End Sub
End Class
