' A dialog that edits one HolidayMaster row, the one whose Id is in
' HolidayMasterForm._selectedHolidayId. On load it reads that row's name and date into the
' controls and takes a snapshot of them in sbBefore. On closing it takes a second snapshot in
' sbAfter and asks before discarding if the two differ. Saving checks the user's rights, requires
' a non-empty title-cased name, can ask for confirmation, rejects a name used by another
' non-deleted row, and updates the row inside a transaction. loadid and HolidayNameExists share
' the field connection con, and each one opens and closes it.
Imports System.ComponentModel
Imports System.Data.SqlServerCe
Imports System.Text

Public Class HolidayEditForm

#Region "VARIBALES"

    Dim connstring As String = BillingData.GetConnectionString()
    ''' <summary>
    ''' Shared by loadid and HolidayNameExists; each must close it before the next Open, or Open
    ''' fails on an already open connection.
    ''' </summary>
    Dim con As New SqlCeConnection(connstring)
    ''' <summary>
    ''' The name as loaded. The confirmation, success and log messages use it, so they show the old
    ''' name, not the edited one.
    ''' </summary>
    Dim res As String
    ''' <summary>
    ''' Snapshots of the date and name, compared in the Closing handler to detect unsaved edits.
    ''' </summary>
    Dim sbBefore As StringBuilder = New StringBuilder()
    Dim sbAfter As StringBuilder = New StringBuilder()

#End Region
#Region "EVENTS"

    Private Sub HolidayEditForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Icon = Icon.ExtractAssociatedIcon(Application.ExecutablePath)

        If HolidayMasterForm._selectedHolidayId <> String.Empty Then
            loadid(HolidayMasterForm._selectedHolidayId)
        Else
            ' The snapshot is taken before Close, so the Closing handler builds an identical
            ' sbAfter from the same controls and does not prompt.
            locbeforeval()
            Me.Close()
            Exit Sub
        End If

        ' The snapshot follows the load, so the loaded values count as unchanged.
        locbeforeval()
    End Sub

#End Region
#Region "FUNCTIONS"

    Private Sub locbeforeval()
        sbBefore.Clear()
        ' The date is formatted without its time and the trimmed name follows with no separator,
        ' so only a change of day, month, year or name text makes the snapshots differ.
        sbBefore.Append(Format(DatePicker.Value, "dd/MM/yyyy"))
        sbBefore.Append(Trim(HolidayNameBox.Text))
    End Sub

    Private Sub locafterval()
        sbAfter.Clear()
        sbAfter.Append(Format(DatePicker.Value, "dd/MM/yyyy"))
        sbAfter.Append(Trim(HolidayNameBox.Text))
    End Sub

    Private Sub loadid(id As String)
        con.Open()
        Dim selectsql = "select HolidayName, HDate from HolidayMaster where Id = @Id"
        Dim cmd As SqlCeCommand = New SqlCeCommand(selectsql, con)
        cmd.Parameters.AddWithValue("@Id", id)
        Dim dr As SqlCeDataReader = cmd.ExecuteReader
        ' Only the first matching row is read. If there is none, the controls keep their current
        ' values and res stays Nothing.
        If dr.Read Then

            If Not dr("HolidayName") Is DBNull.Value Then
                HolidayNameBox.Text = dr("HolidayName").ToString()
                res = HolidayNameBox.Text
            End If
            If Not dr("HDate") Is DBNull.Value Then
                DatePicker.Value = CDate(dr("HDate"))
            End If

        End If
        dr.Close()
        con.Close()
        HolidayNameBox.Focus()
    End Sub

    Private Sub HolidayNameBox_LostFocus(sender As Object, e As EventArgs) Handles HolidayNameBox.LostFocus
        ' The name is title-cased on leaving the box, so the closing comparison sees the
        ' normalized text.
        HolidayNameBox.Text = AppUtilities.ToTitleCase(Trim(HolidayNameBox.Text))
    End Sub

    Private Sub HolidayEditForm_KeyDown(sender As Object, e As KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Escape Then
            HolidayMasterForm.Focus()
            Me.Close()
            e.Handled = True
        ElseIf e.KeyCode = Keys.S AndAlso e.Modifiers = Keys.Control Then
            ' Title-casing happens before the click so the box shows the normalized name.
            ' SaveButton_Click repeats the same step.
            HolidayNameBox.Text = AppUtilities.ToTitleCase(Trim(HolidayNameBox.Text))
            SaveButton.PerformClick()
            e.Handled = True
        End If
    End Sub

    Private Sub SaveButton_Click(sender As Object, e As EventArgs) Handles SaveButton.Click
        ' The rights check comes before any validation or prompt, so a denied user only sees the
        ' access message.
        If UserRights.IsAllowed("holiday_master", "Update") = False Then
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        HolidayNameBox.Text = AppUtilities.ToTitleCase(Trim(HolidayNameBox.Text))
        Dim holidayname As String = Trim(HolidayNameBox.Text)

        If holidayname = "" Then
            ErrorIcon.Visible = True
            ' ConfirmActions decides only whether the message is shown. The error icon and the
            ' refocus happen in either case.
            If DashboardForm.ConfirmActions Then
                MessageBox.Show("Holiday name is mandatory!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If

            HolidayNameBox.Focus()
            Exit Sub
        Else
            ErrorIcon.Visible = False
        End If
        If DashboardForm.ConfirmActions Then
            Dim result As DialogResult = MessageBox.Show(String.Format("Are you sure to update holiday '{0}'?", res), "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
            If result = DialogResult.No Then
                Exit Sub
            End If
        End If

        ' This check runs after the confirmation prompt, so a user can confirm and still be
        ' rejected here.
        If HolidayNameExists(holidayname) Then
            MessageBox.Show("Holiday name already exist!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        Dim sqlQuery As String = String.Empty

        ' The @CreatedBy and @CreatedOn parameters fill the UpdatedBy and UpdatedOn columns, with
        ' the company name and the current time.
        sqlQuery = sqlQuery + "Update HolidayMaster set HolidayName = @HolidayName, HDate = @HDate, UpdatedBy = @CreatedBy, UpdatedOn = @CreatedOn where Id = @Id"

        ' This is a separate connection, not the shared con, scoped to this update.
        Using conn As New SqlCeConnection(connstring)

            conn.Open()
            Dim sqlTran As SqlCeTransaction = conn.BeginTransaction()

            Using cmd As New SqlCeCommand()
                cmd.Transaction = sqlTran
                cmd.Connection = conn
                cmd.CommandType = CommandType.Text
                cmd.CommandText = sqlQuery

                With cmd
                    .Parameters.AddWithValue("@HolidayName", holidayname)
                    ' .Date stores midnight of the chosen day and drops any time part.
                    .Parameters.Add("@HDate", SqlDbType.DateTime).Value = DatePicker.Value.Date
                    .Parameters.AddWithValue("@CreatedBy", Defaults.CompanyName)
                    .Parameters.Add("@CreatedOn", SqlDbType.DateTime).Value = Now()
                    .Parameters.AddWithValue("@Id", HolidayMasterForm._selectedHolidayId)
                End With
                Try
                    cmd.ExecuteNonQuery()
                    ' CommitMode.Immediate flushes the change to the database file before
                    ' returning.
                    sqlTran.Commit(CommitMode.Immediate)
                    conn.Close()
                    MessageBox.Show(String.Format("Holiday '{0}' Updated Successfully!!", res), "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    DatabaseLogging.LogEvent(String.Format("Holiday name '{0}' updated successfully", res), "User", "Holiday Master Edit Save")
                    HolidayMasterForm.LoadHolidays()
                    HolidayMasterForm.Focus()
                    ' Taking the snapshot again makes sbBefore equal to the saved values, so the
                    ' Closing handler closes without asking.
                    locbeforeval()
                    ' The selected Id is cleared before Close, so the master form no longer points
                    ' at the edited row.
                    HolidayMasterForm._selectedHolidayId = String.Empty
                    Me.Close()
                Catch ex As Exception
                    Try
                        ' If the rollback itself throws, only that error is logged and the method
                        ' returns without logging the original exception.
                        sqlTran.Rollback()
                    Catch exe As Exception
                        DatabaseLogging.LogEvent(exe.ToString.Substring(0, 250), "Error", "Holiday Master Edit RB")
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    End Try
                    If con.State = ConnectionState.Open Then
                        con.Close()
                    End If
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Holiday Master Edit Save")
                    Exit Sub
                End Try
            End Using
        End Using

    End Sub

    Public Function HolidayNameExists(ByVal holidayname As String) As Boolean
        con.Open()
        ' The row being edited is excluded, so saving under its own unchanged name is not reported
        ' as a duplicate.
        Dim sqlselect = "select HolidayName from HolidayMaster where HolidayName = @HolidayName and Deleted = 0 and Not Id = @Id"
        Dim cmd As SqlCeCommand = New SqlCeCommand(sqlselect, con)
        cmd.Parameters.AddWithValue("HolidayName", holidayname)
        cmd.Parameters.AddWithValue("Id", HolidayMasterForm._selectedHolidayId)
        Dim dr As SqlCeDataReader = cmd.ExecuteReader
        If dr.Read Then
            dr.Close()
            con.Close()
            Return True
        Else
            dr.Close()
            con.Close()
            Return False
        End If
    End Function

    Private Sub HolidayEditForm_Closing(sender As Object, e As CancelEventArgs) Handles MyBase.Closing
        locafterval()
        ' The prompt appears only when the date or name changed since the last snapshot. Answering
        ' No cancels the close.
        If AppUtilities.AreStringBuildersDifferent(sbBefore, sbAfter) Then
            Dim result As DialogResult = MessageBox.Show("Do you really want to discard data changes and leave the form?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
            If result = DialogResult.No Then
                e.Cancel = True
                Me.Focus()
                Exit Sub
            End If
        Else
            ' With nothing changed, focus returns to the master form straight away.
            HolidayMasterForm.Focus()
        End If
        sbAfter = Nothing
        sbBefore = Nothing
    End Sub

#End Region

#Region "KEY EVENTS"

    Private Sub DatePicker_KeyDown(sender As Object, e As KeyEventArgs) Handles DatePicker.KeyDown
        ' Enter on the date picker saves. Enter in the name box only moves to the date picker, so
        ' pressing Enter twice from the name box saves.
        If e.KeyCode = Keys.Enter Then
            SaveButton.PerformClick()
            e.Handled = True
        End If
    End Sub

    Private Sub HolidayNameBox_KeyDown(sender As Object, e As KeyEventArgs) Handles HolidayNameBox.KeyDown
        If e.KeyCode = Keys.Enter Then
            DatePicker.Focus()
            e.Handled = True
        End If
    End Sub

#End Region

End Class
