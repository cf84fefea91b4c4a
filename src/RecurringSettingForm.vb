' Lets the user turn recurring invoice generation on or off for one quotation row in
' QuotationRegister, identified by _quotationId. On load, loadformdata reads any existing schedule
' into the controls. The radio buttons, text boxes, frequency combo and start picker then feed
' UpdateExpiryDate, which keeps ExpiryDatePicker showing the computed last date as the user edits.
' ApplyButton_Click validates and confirms, then writes the schedule in a transaction.
' DeactivateLink_LinkClicked clears it the same way. Both set _resultStatus and close the form
' with DialogResult.OK.
Imports System.Globalization
Imports System.Data.SqlServerCe

Public Class RecurringSettingForm

    ''' <summary>
    ''' One connection is shared by the load, apply and deactivate paths. Each opens it before its
    ''' query and closes it afterwards, so only one of them may use it at a time.
    ''' </summary>
    Dim strq As String = BillingData.GetConnectionString()
    Dim sqlq As New SqlCeConnection(strq)

    ''' <summary>
    ''' Key of the QuotationRegister row this form reads and updates. It must be set before the form
    ''' loads, because loadformdata queries with it right away.
    ''' </summary>
    Friend _quotationId As String = String.Empty
    ''' <summary>
    ''' Set to "RECURRING" after a successful activation and "OPEN" after a deactivation. It stays
    ''' empty if the form closes without saving. It is Friend, so code in the same assembly can read
    ''' it once the dialog returns.
    ''' </summary>
    Friend _resultStatus As String = String.Empty

    ''' <summary>
    ''' Setting the start date and combo index fires their change handlers before loadformdata runs.
    ''' With index 0 the combo handler clears AfterDaysTextBox, and the expiry date resets to the
    ''' start date.
    ''' </summary>
    Private Sub frmrecurringsetting_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Icon = Icon.ExtractAssociatedIcon(Application.ExecutablePath)
        StartDatePicker.Value = Now.Date
        FrequencyCombo.SelectedIndex = 0

        loadformdata()
    End Sub
    ''' <summary>
    ''' Copies any stored schedule into the controls. A missing row leaves the defaults from Load in
    ''' place.
    ''' </summary>
    Private Sub loadformdata()

        sqlq.Open()
        Dim sq As String = "Select DueType, DueFreq, RecurringDate, RecurringNeverExpires, RecurringCycle, RecurringStartDate, RecurringExpiryDate from QuotationRegister where Id = @Id"
        Dim cmdq As New SqlCeCommand(sq, sqlq)
        cmdq.Parameters.AddWithValue("Id", _quotationId)
        Dim readerq As SqlCeDataReader = cmdq.ExecuteReader
        If readerq.Read = True Then

            ' A stored start date means a schedule is already active. Hiding Apply leaves only the
            ' deactivate link for changing it.
            If readerq("RecurringStartDate") IsNot DBNull.Value Then
                StartDatePicker.Value = CDate(readerq("RecurringStartDate"))
                ' Not run when the start date is null, so Apply stays visible for a new schedule.
                ApplyButton.Visible = False
            Else
                StartDatePicker.Value = Now.Date
            End If

            ' The cycle goes in before the radio is chosen. That way the UpdateExpiryDate calls
            ' fired by the radio handlers already see it.
            If readerq("RecurringCycle") IsNot DBNull.Value Then
                CycleTextBox.Text = readerq("RecurringCycle").ToString
            End If

            If readerq("RecurringNeverExpires") IsNot DBNull.Value Then
                If CBool(readerq("RecurringNeverExpires")) = True Then
                    NeverExpiresCheck.Checked = True
                Else
                    NeverExpiresCheck.Checked = False
                End If
            Else
                ' A null flag is shown as "never expires", the same value deactivation stores.
                NeverExpiresCheck.Checked = True
            End If

            ' A non-null DueType means a schedule exists, so deactivation is offered.
            If readerq("DueType") IsNot DBNull.Value Then
                DeactivateLink.Visible = True
                Select Case readerq("DueType").ToString
                    Case "After Every Days"
                        ' Checking the radio fires its handler, which clears SelectedDayTextBox.
                        ' The stored frequency is then written after it, so the handler does not
                        ' wipe it.
                        EveryDaysRadio.Checked = True
                        If readerq("DueFreq") IsNot DBNull.Value Then
                            AfterDaysTextBox.Text = readerq("DueFreq").ToString
                        End If
                    Case "On Selected Day"
                        ' The handler fills SelectedDayTextBox with the start day. The stored
                        ' DueFreq then overwrites that value when one is present.
                        SelectedDayRadio.Checked = True
                        If readerq("DueFreq") IsNot DBNull.Value Then
                            SelectedDayTextBox.Text = readerq("DueFreq").ToString
                        End If
                    ' An unknown DueType falls back to the every-days mode with no day count
                    ' filled in.
                    Case Else
                        EveryDaysRadio.Checked = True
                End Select
            End If
        End If

        readerq.Close()
        sqlq.Close()

    End Sub

    ''' <summary>
    ''' This fires both when the radio is checked and when it is unchecked. Only the checked case
    ''' changes the inputs, but the expiry date is recomputed either way.
    ''' </summary>
    Private Sub EveryDaysRadio_CheckedChanged(sender As Object, e As EventArgs) Handles EveryDaysRadio.CheckedChanged
        If EveryDaysRadio.Checked = True Then
            SelectedDayTextBox.Text = ""
            AfterDaysTextBox.Enabled = True
            FrequencyCombo.Enabled = True
            AfterDaysTextBox.Focus()
        End If
        UpdateExpiryDate()
    End Sub

    ''' <summary>
    ''' The selected-day mode starts from the start date's day, for example 12 for a start on the
    ''' 12th. The day-count inputs are disabled and cleared so only one mode's value is stored.
    ''' </summary>
    Private Sub SelectedDayRadio_CheckedChanged(sender As Object, e As EventArgs) Handles SelectedDayRadio.CheckedChanged
        If SelectedDayRadio.Checked = True Then
            AfterDaysTextBox.Enabled = False
            FrequencyCombo.Enabled = False
            AfterDaysTextBox.Text = ""
            SelectedDayTextBox.Text = StartDatePicker.Value.Day
        End If
        UpdateExpiryDate()

    End Sub

    ''' <summary>
    ''' Activation order: the edition and role gate, the user right, the range checks for the chosen
    ''' mode, a confirmation showing the computed dates, and then one UPDATE inside a transaction.
    ''' </summary>
    Private Sub ApplyButton_Click(sender As Object, e As EventArgs) Handles ApplyButton.Click

        ' The role check runs only in admin mode. Outside admin mode only the UserRights check
        ' below applies.
        If AccessControl.IsAdminMode = True Then
            If Not AccessControl.IsRoleValid("recurring.invoice") Then
                MessageBox.Show("This feature is not available in the Lite Edition. Upgrade to access this feature and enjoy additional benefits.", "Alert", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If
        End If

        If UserRights.IsAllowed("quotation", "Add") = False Then
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        If EveryDaysRadio.Checked = True Then
            If Trim(AfterDaysTextBox.Text) = "" Then
                MessageBox.Show("Enter number of days after which invoice will be generated", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                AfterDaysTextBox.Focus()
                Exit Sub
            ElseIf Val(AfterDaysTextBox.Text) < 7 OrElse Val(AfterDaysTextBox.Text) > 365 Then
                MessageBox.Show("Enter number of days in the allowed range of 7-365", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                AfterDaysTextBox.Focus()
                Exit Sub
            End If
        End If

        If SelectedDayRadio.Checked = True Then
            If Trim(SelectedDayTextBox.Text) = "" Then
                MessageBox.Show("Enter day of the month on which invoice will be generated", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                SelectedDayTextBox.Focus()
                Exit Sub
            ElseIf Val(SelectedDayTextBox.Text) < 1 OrElse Val(SelectedDayTextBox.Text) > 25 Then
                MessageBox.Show("Enter day of the month in the allowed range of 1-25", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                SelectedDayTextBox.Focus()
                Exit Sub
            End If

            ' The start day of the month is blocked above 28 in selected-day mode only.
            If StartDatePicker.Value.Day > 28 Then
                MessageBox.Show("Start day of the month should be less than 28", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                StartDatePicker.Focus()
                Exit Sub
            End If
        End If

        Dim sds, sdnext, sdlast As String
        ' The dates are formatted as day-month-year with en-US rules, so the confirmation text
        ' does not depend on the machine's culture.
        sds = StartDatePicker.Value.ToString("dd-MM-yyyy", CultureInfo.CreateSpecificCulture("en-US"))
        ' CalculateNextDate reads the picker itself, so this gives the second run date for the
        ' current mode. For example, a start date plus 30 days, or the chosen day in the next
        ' month.
        sdnext = CalculateNextDate(StartDatePicker.Value).ToString("dd-MM-yyyy", CultureInfo.CreateSpecificCulture("en-US"))
        sdlast = ExpiryDatePicker.Value.ToString("dd-MM-yyyy", CultureInfo.CreateSpecificCulture("en-US"))

        Dim confirmMessage As String
        confirmMessage = "Are you sure to activate recurring invoice generation on basis of this quotation?" & Environment.NewLine & Environment.NewLine
        confirmMessage = confirmMessage & "First invoice will be generated on : " & sds & Environment.NewLine
        confirmMessage = confirmMessage & "Next invoice will be generated on  : " & sdnext & Environment.NewLine
        ' The last date is listed only when the schedule can expire. ExpiryDatePicker already
        ' holds the value UpdateExpiryDate computed.
        If NeverExpiresCheck.Checked = False Then
            confirmMessage = confirmMessage & "Last Invoice will be generated on  : " & sdlast
        End If

        If MessageBox.Show(confirmMessage, "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then
            Exit Sub
        End If

        Dim strduetype, strduefreq, s1 As String

        strduetype = String.Empty
        strduefreq = String.Empty
        ' Only one radio can be checked, so exactly one of these blocks sets the type text. That
        ' text is what loadformdata matches when the form is reopened.
        If EveryDaysRadio.Checked = True Then
            strduetype = "After Every Days"
            strduefreq = Trim(AfterDaysTextBox.Text)
        End If
        If SelectedDayRadio.Checked = True Then
            strduetype = "On Selected Day"
            strduefreq = Trim(SelectedDayTextBox.Text)
        End If

        s1 = String.Empty
        sqlq.Open()
        Dim sqltrans As SqlCeTransaction = sqlq.BeginTransaction()
        s1 = "UPDATE QuotationRegister SET DueType = @DueType, DueFreq = @DueFreq, isRecurring = @isRecurring, RecurringDate = @RecurringDate, RecurringStartDate = @RecurringStartDate, RecurringExpiryDate = @RecurringExpiryDate, RecurringCycle = @RecurringCycle, RecurringNeverExpires = @RecurringNeverExpires WHERE Id = @Id"

        Using cmd As New SqlCeCommand
            With cmd
                .Transaction = sqltrans
                .Connection = sqlq
                .CommandType = CommandType.Text
                .CommandText = s1
                .Parameters.AddWithValue("@DueType", strduetype)
                .Parameters.AddWithValue("@DueFreq", strduefreq)
                .Parameters.AddWithValue("@RecurringStartDate", StartDatePicker.Value)
                ' Both the start date and RecurringDate begin as the picked start date.
                .Parameters.AddWithValue("@RecurringDate", StartDatePicker.Value)
                .Parameters.AddWithValue("@RecurringNeverExpires", NeverExpiresCheck.Checked)
                ' A never-expiring schedule stores a null expiry rather than the picker's value,
                ' which always holds some date.
                If NeverExpiresCheck.Checked = True Then
                    .Parameters.AddWithValue("@RecurringExpiryDate", DBNull.Value)
                Else
                    .Parameters.AddWithValue("@RecurringExpiryDate", ExpiryDatePicker.Value)
                End If
                ' A blank cycle is stored as null. loadformdata then leaves the cycle box empty,
                ' and UpdateExpiryDate treats that as one period.
                If Trim(CycleTextBox.Text) = "" Then
                    .Parameters.AddWithValue("@RecurringCycle", DBNull.Value)
                Else
                    .Parameters.AddWithValue("@RecurringCycle", Trim(CycleTextBox.Text))
                End If

                .Parameters.AddWithValue("@isRecurring", True)

                .Parameters.AddWithValue("@Id", _quotationId)
                Try
                    .ExecuteNonQuery()
                Catch ex As Exception
                    Try
                        sqltrans.Rollback()
                    Catch ex1 As Exception
                        DatabaseLogging.LogEvent(ex1.ToString.Substring(0, 250), "Error", "Quotation Rec RB")
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Stop)
                        Exit Sub
                    End Try
                    If sqlq.State = ConnectionState.Open Then sqlq.Close()
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Stop)
                    DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Quotation Rec")
                    Exit Sub
                End Try

            End With
        End Using
        ' CommitMode.Immediate makes SQL Server Compact flush the change to the database file
        ' before Commit returns.
        sqltrans.Commit(CommitMode.Immediate)

        If sqlq.State = ConnectionState.Open Then sqlq.Close()

        MessageBox.Show(String.Format("Recurring invoice for this quotation activated successfully", ""), "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
        DatabaseLogging.LogEvent(String.Format("'Recurring invoice for this quotation (ID:{0}) activated successfully", _quotationId), "User", "Quotation Rec Save")
        _resultStatus = "RECURRING"

        ' DialogResult OK lets a caller that used ShowDialog tell a saved change apart from an
        ' Escape or close.
        Me.DialogResult = DialogResult.OK
        Me.Close()

    End Sub

    ''' <summary>
    ''' Deactivation needs only the quotation Update right. It has no edition gate, unlike
    ''' activation.
    ''' </summary>
    Private Sub DeactivateLink_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles DeactivateLink.LinkClicked

        If UserRights.IsAllowed("quotation", "Update") = False Then
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        If MessageBox.Show("Are you sure to deactivate recurring invoice generation on the basis of this quotation?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then
            Exit Sub
        End If

        Dim s1 As String = String.Empty

        sqlq.Open()
        Dim sqltrans As SqlCeTransaction = sqlq.BeginTransaction()
        ' Unlike activation, this statement also resets RecurringCycleCompleted. It writes every
        ' schedule column back to null, with NeverExpires True and isRecurring False.
        s1 = "UPDATE QuotationRegister SET DueType = @DueType, DueFreq = @DueFreq, isRecurring = @isRecurring, RecurringDate = @RecurringDate, RecurringStartDate = @RecurringStartDate, RecurringExpiryDate = @RecurringExpiryDate, RecurringCycle = @RecurringCycle, RecurringNeverExpires = @RecurringNeverExpires, RecurringCycleCompleted = @RecurringCycleCompleted WHERE Id = @Id"

        Using cmd As New SqlCeCommand
            With cmd
                .Transaction = sqltrans
                .Connection = sqlq
                .CommandType = CommandType.Text
                .CommandText = s1
                .Parameters.AddWithValue("@RecurringStartDate", DBNull.Value)
                .Parameters.AddWithValue("@RecurringExpiryDate", DBNull.Value)
                ' NeverExpires is set to True rather than null, which matches how loadformdata
                ' defaults a null flag.
                .Parameters.AddWithValue("@RecurringNeverExpires", True)
                .Parameters.AddWithValue("@RecurringCycle", DBNull.Value)

                .Parameters.AddWithValue("@DueType", DBNull.Value)
                .Parameters.AddWithValue("@DueFreq", DBNull.Value)
                .Parameters.AddWithValue("@RecurringDate", DBNull.Value)
                .Parameters.AddWithValue("@RecurringCycleCompleted", DBNull.Value)

                .Parameters.AddWithValue("@isRecurring", False)
                .Parameters.AddWithValue("@Id", _quotationId)
                Try
                    .ExecuteNonQuery()
                Catch ex As Exception
                    Try
                        sqltrans.Rollback()
                    Catch ex1 As Exception
                        DatabaseLogging.LogEvent(ex1.ToString.Substring(0, 250), "Error", "Quot RecD RB")
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Stop)
                        Exit Sub
                    End Try
                    If sqlq.State = ConnectionState.Open Then sqlq.Close()
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Stop)
                    DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Quot RecD")
                    Exit Sub
                End Try

            End With
        End Using
        sqltrans.Commit(CommitMode.Immediate)

        If sqlq.State = ConnectionState.Open Then sqlq.Close()

        MessageBox.Show(String.Format("Recurring invoice for this quotation deactivated successfully", ""), "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
        DatabaseLogging.LogEvent(String.Format("'Recurring invoice for this quotation (ID:{0}) deactivated successfully", _quotationId), "User", "Quotation RecD Save")
        ' "OPEN" tells the caller that the quotation no longer recurs.
        _resultStatus = "OPEN"

        Me.DialogResult = DialogResult.OK
        Me.Close()

    End Sub

    ''' <summary>
    ''' Escape closes the form without saving, leaving _resultStatus empty.
    ''' </summary>
    Private Sub frmrecurringsetting_KeyDown(sender As Object, e As KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Only digits and control keys such as Backspace reach the box, so Val reads the whole text as
    ''' a number.
    ''' </summary>
    Private Sub AfterDaysTextBox_KeyPress(sender As Object, e As KeyPressEventArgs) Handles AfterDaysTextBox.KeyPress
        If Char.IsNumber(e.KeyChar) = False AndAlso Char.IsControl(e.KeyChar) = False Then
            e.Handled = True
        End If
    End Sub

    Private Sub CycleTextBox_KeyPress(sender As Object, e As KeyPressEventArgs) Handles CycleTextBox.KeyPress
        If Char.IsNumber(e.KeyChar) = False AndAlso Char.IsControl(e.KeyChar) = False Then
            e.Handled = True
        End If
    End Sub

    Private Sub SelectedDayTextBox_KeyPress(sender As Object, e As KeyPressEventArgs) Handles SelectedDayTextBox.KeyPress
        If Char.IsNumber(e.KeyChar) = False AndAlso Char.IsControl(e.KeyChar) = False Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' A change in cycle count moves the last date. For example, 30 days with a cycle of 3 gives an
    ''' expiry 90 days after the start.
    ''' </summary>
    Private Sub CycleTextBox_TextChanged(sender As Object, e As EventArgs) Handles CycleTextBox.TextChanged
        UpdateExpiryDate()
    End Sub

    ''' <summary>
    ''' The combo handler is detached while the index is set. Without that, setting the index would
    ''' rewrite this text box and raise this event again.
    ''' </summary>
    Private Sub AfterDaysTextBox_TextChanged(sender As Object, e As EventArgs) Handles AfterDaysTextBox.TextChanged
        RemoveHandler FrequencyCombo.SelectedIndexChanged, AddressOf FrequencyCombo_SelectedIndexChanged

        ' An empty box gives Val a 0 and resets the combo to index 0. A preset count selects its
        ' preset entry. Any other count, such as 45, leaves the combo on whatever entry it already
        ' shows.
        If Not Val(AfterDaysTextBox.Text) <= 0 Then
            Select Case Val(AfterDaysTextBox.Text)
                Case 7
                    FrequencyCombo.SelectedIndex = 1
                Case 30
                    FrequencyCombo.SelectedIndex = 2
                Case 180
                    FrequencyCombo.SelectedIndex = 3
                Case 365
                    FrequencyCombo.SelectedIndex = 4
                Case Else

            End Select
        Else
            FrequencyCombo.SelectedIndex = 0
        End If
        AddHandler FrequencyCombo.SelectedIndexChanged, AddressOf FrequencyCombo_SelectedIndexChanged
        UpdateExpiryDate()
    End Sub

    ''' <summary>
    ''' This mirrors the text handler. Detaching TextChanged stops the preset value from
    ''' re-selecting the combo entry it came from.
    ''' </summary>
    Private Sub FrequencyCombo_SelectedIndexChanged(sender As Object, e As EventArgs) Handles FrequencyCombo.SelectedIndexChanged
        RemoveHandler AfterDaysTextBox.TextChanged, AddressOf AfterDaysTextBox_TextChanged

        Select Case FrequencyCombo.SelectedIndex
            Case 0
                AfterDaysTextBox.Text = ""
            Case 1
                AfterDaysTextBox.Text = "7"
            Case 2
                AfterDaysTextBox.Text = "30"
            Case 3
                AfterDaysTextBox.Text = "180"
            Case 4
                AfterDaysTextBox.Text = "365"
            Case Else
        End Select
        AddHandler AfterDaysTextBox.TextChanged, AddressOf AfterDaysTextBox_TextChanged
        UpdateExpiryDate()
    End Sub
    ''' <summary>
    ''' Recomputes the last run date from the mode, its value and the cycle count. It first resets
    ''' the expiry to the start date, which remains the result when no mode value is entered or the
    ''' day check exits early.
    ''' </summary>
    Private Sub UpdateExpiryDate()

        ExpiryDatePicker.Value = StartDatePicker.Value

        If EveryDaysRadio.Checked = True And Not Trim(AfterDaysTextBox.Text) = "" Then
            ' A cycle of 0 or blank means a single period.
            If Val(CycleTextBox.Text) = 0 Then
                ExpiryDatePicker.Value = StartDatePicker.Value.AddDays(Val(AfterDaysTextBox.Text))
            Else
                ' The loop adds the day count once per cycle, so N cycles of D days end N×D days
                ' after the start. For example, 4 cycles of 7 days end 28 days later.
                Dim vtimes As Integer = Val(CycleTextBox.Text)
                Dim sdn As Date = StartDatePicker.Value
                Do While vtimes <> 0
                    sdn = sdn.AddDays(Val(AfterDaysTextBox.Text))
                    vtimes = vtimes - 1
                Loop
                ExpiryDatePicker.Value = sdn.Date
            End If

        ElseIf SelectedDayRadio.Checked = True And Not Trim(SelectedDayTextBox.Text) = "" Then

            ' With no cycle count, the expiry is the chosen day in the month after the start.
            If Val(CycleTextBox.Text) = 0 Then
                Dim sdate As Date = StartDatePicker.Value.AddMonths(1)
                ' If the chosen day does not exist in the target month, the method exits and the
                ' expiry stays equal to the start date. For example, day 30 with a target month of
                ' February.
                If Val(SelectedDayTextBox.Text) < 1 OrElse Val(SelectedDayTextBox.Text) > Date.DaysInMonth(sdate.Year, sdate.Month) Then Exit Sub
                ' The month and day are zero-padded by hand so the text matches "MM/dd/yyyy". For
                ' example, month 3 and day 7 build "03/07/" followed by the year. Month 11 and day
                ' 15 build "11/15/" followed by the year.
                If sdate.Month < 10 Then
                    If Val(SelectedDayTextBox.Text) < 10 Then
                        ExpiryDatePicker.Value = Date.ParseExact("0" & sdate.Month & "/0" & Val(SelectedDayTextBox.Text) & "/" & sdate.Year, "MM/dd/yyyy", System.Globalization.CultureInfo.GetCultureInfo("en-US"))
                    Else
                        ExpiryDatePicker.Value = Date.ParseExact("0" & sdate.Month & "/" & Val(SelectedDayTextBox.Text) & "/" & sdate.Year, "MM/dd/yyyy", System.Globalization.CultureInfo.GetCultureInfo("en-US"))
                    End If
                Else
                    If Val(SelectedDayTextBox.Text) < 10 Then
                        ExpiryDatePicker.Value = Date.ParseExact(sdate.Month & "/0" & Val(SelectedDayTextBox.Text) & "/" & sdate.Year, "MM/dd/yyyy", System.Globalization.CultureInfo.GetCultureInfo("en-US"))
                    Else
                        ExpiryDatePicker.Value = Date.ParseExact(sdate.Month & "/" & Val(SelectedDayTextBox.Text) & "/" & sdate.Year, "MM/dd/yyyy", System.Globalization.CultureInfo.GetCultureInfo("en-US"))
                    End If
                End If
            Else
                ' With N cycles, the expiry is the chosen day in the month N months after the
                ' start. For example, a start in month 2 with 5 cycles lands in month 7.
                Dim vtimes As Integer = Val(CycleTextBox.Text)
                Dim sdate As Date = StartDatePicker.Value
                Dim sdn As Date = sdate.AddMonths(vtimes)
                If Val(SelectedDayTextBox.Text) < 1 OrElse Val(SelectedDayTextBox.Text) > Date.DaysInMonth(sdn.Year, sdn.Month) Then Exit Sub
                If sdn.Month < 10 Then
                    If Val(SelectedDayTextBox.Text) < 10 Then
                        ExpiryDatePicker.Value = Date.ParseExact("0" & sdn.Month & "/0" & Val(SelectedDayTextBox.Text) & "/" & sdn.Year, "MM/dd/yyyy", System.Globalization.CultureInfo.GetCultureInfo("en-US"))
                    Else
                        ExpiryDatePicker.Value = Date.ParseExact("0" & sdn.Month & "/" & Val(SelectedDayTextBox.Text) & "/" & sdn.Year, "MM/dd/yyyy", System.Globalization.CultureInfo.GetCultureInfo("en-US"))
                    End If
                Else
                    If Val(SelectedDayTextBox.Text) < 10 Then
                        ExpiryDatePicker.Value = Date.ParseExact(sdn.Month & "/0" & Val(SelectedDayTextBox.Text) & "/" & sdn.Year, "MM/dd/yyyy", System.Globalization.CultureInfo.GetCultureInfo("en-US"))
                    Else
                        ExpiryDatePicker.Value = Date.ParseExact(sdn.Month & "/" & Val(SelectedDayTextBox.Text) & "/" & sdn.Year, "MM/dd/yyyy", System.Globalization.CultureInfo.GetCultureInfo("en-US"))
                    End If
                End If
            End If

        End If

    End Sub

    ''' <summary>
    ''' In selected-day mode, moving the start date also moves the chosen day to the new start day,
    ''' and the expiry follows.
    ''' </summary>
    Private Sub StartDatePicker_ValueChanged(sender As Object, e As EventArgs) Handles StartDatePicker.ValueChanged
        If SelectedDayRadio.Checked = True Then
            SelectedDayTextBox.Text = StartDatePicker.Value.Day
        End If
        UpdateExpiryDate()
    End Sub

    ''' <summary>
    ''' Returns the second run date shown in the confirmation. It works from StartDatePicker rather
    ''' than the argument. If no mode value is entered, it returns the start date.
    ''' </summary>
    Public Function CalculateNextDate(sd As Date) As Date
        sd = StartDatePicker.Value.Date
        If EveryDaysRadio.Checked = True And Not Trim(AfterDaysTextBox.Text) = "" Then
            sd = StartDatePicker.Value.AddDays(Val(AfterDaysTextBox.Text))
        End If
        ' This builds the same one-month-ahead date as the no-cycle branch of UpdateExpiryDate,
        ' but without the days-in-month check. It relies on ApplyButton_Click having already
        ' limited the day to 1 through 25 before this is called.
        If SelectedDayRadio.Checked = True And Not Trim(SelectedDayTextBox.Text) = "" Then
            Dim sdate As Date = StartDatePicker.Value.AddMonths(1)
            If sdate.Month < 10 Then
                If Val(SelectedDayTextBox.Text) < 10 Then
                    sd = Date.ParseExact("0" & sdate.Month & "/0" & Val(SelectedDayTextBox.Text) & "/" & sdate.Year, "MM/dd/yyyy", System.Globalization.CultureInfo.GetCultureInfo("en-US"))
                Else
                    sd = Date.ParseExact("0" & sdate.Month & "/" & Val(SelectedDayTextBox.Text) & "/" & sdate.Year, "MM/dd/yyyy", System.Globalization.CultureInfo.GetCultureInfo("en-US"))
                End If
            Else
                If Val(SelectedDayTextBox.Text) < 10 Then
                    sd = Date.ParseExact(sdate.Month & "/0" & Val(SelectedDayTextBox.Text) & "/" & sdate.Year, "MM/dd/yyyy", System.Globalization.CultureInfo.GetCultureInfo("en-US"))
                Else
                    sd = Date.ParseExact(sdate.Month & "/" & Val(SelectedDayTextBox.Text) & "/" & sdate.Year, "MM/dd/yyyy", System.Globalization.CultureInfo.GetCultureInfo("en-US"))
                End If
            End If
        End If
        Return sd
    End Function


End Class
