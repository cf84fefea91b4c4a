' Lets a user edit one existing GroupMaster row (name, HSN code, tax rates and cess), chosen in
' GroupMasterForm through its SelectedGroupId. On load the row is read into the text boxes, and a
' snapshot of the field values is taken. On closing, a second snapshot is compared with the first
' to decide whether to warn about discarding changes. Save checks rights, the name, the HSN code
' and duplicate names, then updates the row in a transaction, refreshes the group list, retakes
' the snapshot and closes. Key handlers keep the rate boxes to decimal input, and SGST and IGST
' are derived from CGST whenever it changes.
Imports System.ComponentModel
Imports System.Data.SqlServerCe
Imports System.Text

Public Class GroupEditForm

    ''' <summary>
    ''' One connection string serves both the form-level connection and the separate connection that
    ''' save opens.
    ''' </summary>
    Dim strcon As String = BillingData.GetConnectionString() 'con value

    ''' <summary>
    ''' Shared by the load query, GroupNameExists and ProductsExistForGroup; each opens it and
    ''' closes it before returning, so the next caller can open it again.
    ''' </summary>
    Dim con As SqlCeConnection = New SqlCeConnection(strcon)
    Dim orgvalue As String

    ''' <summary>
    ''' Filled by getopeningvalue and getclosingvalue with the same fields in the same order, then
    ''' compared in the Closing handler.
    ''' </summary>
    Dim openingvalue As New StringBuilder
    Dim closingvalue As New StringBuilder


    Private Sub Addgroups_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Icon = Icon.ExtractAssociatedIcon(Application.ExecutablePath)

        ' The cess box can be edited and reached with Tab only when the dashboard's cess setting
        ' is on; when it is off, a loaded value is still shown but cannot be changed.
        If DashboardForm.GstCessEnabled = True Then

            CessRateTextBox.Enabled = True
            CessRateTextBox.TabStop = True

        Else

            CessRateTextBox.Enabled = False
            CessRateTextBox.TabStop = False

        End If

        'Loads the previously stored data of the selected group
        If GroupMasterForm.SelectedGroupId <> String.Empty Then

            Loadgroupdatatoupdate(GroupMasterForm.SelectedGroupId)

        Else

            ' Close does not stop this handler, and Closing has released the snapshots.
            Me.Close()
            Exit Sub

        End If

        'Prevents the user from editing the GroupName if it is used in ProductMaster
        If ProductsExistForGroup(GroupMasterForm.SelectedGroupId) = True Then

            ' Locks the name when ProductsExistForGroup finds a non-deleted ProductMaster row
            ' whose GroupName equals the value passed, here the selected group id.
            GroupNameTextBox.Enabled = False

        End If

        ' Taken after the row is loaded, so a form closed without edits produces an equal closing
        ' snapshot and no discard prompt.
        getopeningvalue()

    End Sub

    ''' <summary>
    ''' Concatenates the trimmed field values with no separators, in the same order that
    ''' getclosingvalue uses.
    ''' </summary>
    Private Sub getopeningvalue()

        openingvalue.Clear()
        openingvalue.Append(Trim(GroupNameTextBox.Text))
        openingvalue.Append(Trim(CgstRateTextBox.Text))
        openingvalue.Append(Trim(SgstRateTextBox.Text))
        openingvalue.Append(Trim(IgstRateTextBox.Text))
        openingvalue.Append(Trim(HsnTextBox.Text))
        openingvalue.Append(Trim(CessRateTextBox.Text))


    End Sub

    'Procures and loads already stored Data in SQL database to the form for updation
    Private Sub Loadgroupdatatoupdate(ByVal id As String)

        ' Opens the shared connection; it is closed again at the end of this method after the
        ' reader is closed.
        con.Open()

        Dim Loadquery As String = "select GroupName, HSNCode, CGSTRate, SGSTRate, IGSTRate, CessRate from GroupMaster where Id = @Id"

        Dim Loadcmd As New SqlCeCommand(Loadquery, con)
        Loadcmd.Parameters.AddWithValue("@Id", id)

        Dim dr2 As SqlCeDataReader = Loadcmd.ExecuteReader()

        ' Only the first matching row is read, and each column is copied only when it is not
        ' DBNull. If no row matches, the boxes keep their existing text.
        If dr2.Read() Then
            If dr2("GroupName") IsNot DBNull.Value Then
                GroupNameTextBox.Text = dr2("GroupName").ToString
                orgvalue = GroupNameTextBox.Text
            End If
            If dr2("HSNCode") IsNot DBNull.Value Then
                HsnTextBox.Text = dr2("HSNCode").ToString
            End If
            If dr2("CGSTRate") IsNot DBNull.Value Then
                CgstRateTextBox.Text = dr2("CGSTRate").ToString
            End If
            If dr2("SGSTRate") IsNot DBNull.Value Then
                CgstRateTextBox.Text = dr2("CGSTRate").ToString()
            End If
            If dr2("IGSTRate") IsNot DBNull.Value Then
                CgstRateTextBox.Text = dr2("CGSTRate").ToString()
            End If
            If dr2("CessRate") IsNot DBNull.Value Then
                CessRateTextBox.Text = dr2("CessRate").ToString
            End If
        End If

        dr2.Close()
        con.Close()

        ' Focus is placed on the name box after the fields are filled, before the load handler
        ' checks product usage.
        GroupNameTextBox.Focus()

    End Sub

    Private Sub txtgroupname_LostFocus(sender As Object, e As EventArgs) Handles GroupNameTextBox.LostFocus

        ' Each time the name box loses focus, its text is normalised to trimmed title case.
        GroupNameTextBox.Text = AppUtilities.ToTitleCase(Trim(GroupNameTextBox.Text))

    End Sub

    Private Sub txthsn_LostFocus(sender As Object, e As EventArgs) Handles HsnTextBox.LostFocus

        HsnTextBox.Text = HsnTextBox.Text.ToUpper()

    End Sub

    Private Sub frmeditgroups_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
            e.Handled = True
        ElseIf e.KeyCode = Keys.S AndAlso e.Modifiers = Keys.Control Then
            ' Ctrl+S applies the same title casing as LostFocus, because focus may never leave the
            ' name box before the save runs.
            GroupNameTextBox.Text = AppUtilities.ToTitleCase(Trim(GroupNameTextBox.Text))
            SaveButton.PerformClick()
            e.Handled = True
        End If
    End Sub

    Private Sub btnsave_Click(ByVal sender As Object, ByVal e As EventArgs) Handles SaveButton.Click

        'Checks permission
        If UserRights.IsAllowed("group_master", "Update") Then
        Else
            ' The user needs the "Update" right on "group_master"; otherwise the handler returns
            ' before any validation or write.
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        If Trim(GroupNameTextBox.Text) = "" Then

            If Trim(GroupNameTextBox.Text) = "" Then
                ' An empty name shows the error marker and moves focus back to the name box.
                ErrorPictureBox.Visible = True
                GroupNameTextBox.Focus()

            Else

                ErrorPictureBox.Visible = False

            End If


            ' The alert appears only when ConfirmActions is on. In either case nothing is saved,
            ' because the update sits in the Else branch.
            If DashboardForm.ConfirmActions = True Then

                MessageBox.Show("Please enter all required fields!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub

            End If

        Else

            ErrorPictureBox.Visible = False

            HsnTextBox.Text = HsnTextBox.Text.ToUpper()

            'Trim and Cleanup groupname text, prior to validation
            GroupNameTextBox.Text = AppUtilities.ToTitleCase(Trim(GroupNameTextBox.Text))

            Dim groupname As String = Trim(GroupNameTextBox.Text)

            ' Checks the name again after title casing, and stops the save if the result is empty.
            If groupname = "" Then
                MessageBox.Show("Group name is mandatory!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                GroupNameTextBox.Focus()
                Exit Sub
            End If

            'Checks HSN validity
            If Trim(HsnTextBox.Text) = "" Then

            Else

                ' The HSN code is optional. It is looked up only when PairTable is populated, and
                ' an unknown code asks whether to continue; answering No returns focus to the HSN
                ' box.
                If PairTable.IsPopulated = True Then

                    If PairTable.HasKey(Trim(HsnTextBox.Text)) = True Then

                    Else

                        If MessageBox.Show(String.Format("Oops!! It seems that entered HSN/SAC code is invalid. Do you want to continue?", groupname), "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then
                            HsnTextBox.Focus()
                            Exit Sub

                        End If

                    End If

                End If

            End If

            ' The final Yes/No confirmation is asked only when ConfirmActions is on.
            If DashboardForm.ConfirmActions = True Then

                If MessageBox.Show(String.Format("Are you sure to update group '{0}' ?", groupname), "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then
                    Exit Sub
                End If

            End If

            'VALIDATION
            Dim validate As Boolean = GroupNameExists(groupname)

            'VALIDATION RESULT
            'No update operation is performed if function returns true
            If validate = True Then

                ' GroupNameExists leaves out the group being edited, so saving under its own
                ' unchanged name passes this check.
                MessageBox.Show("Group name already exist!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                GroupNameTextBox.Focus()

                Exit Sub

            End If

            'Cleanup value placed in CGST rate if ends with "."
            If Trim(CgstRateTextBox.Text).EndsWith(".") Then
                ' A trailing dot is removed, for example "9." becomes "9". The CGST box's
                ' TextChanged handler then recomputes SGST and IGST.
                CgstRateTextBox.Text = Trim(CgstRateTextBox.Text).Replace(".", "")
            End If

            'Store values for taxes
            Dim AlllTax = Trim(HsnTextBox.Text)

            Dim CGSTtax = Trim(CgstRateTextBox.Text)
            Dim SGSTtax = Trim(SgstRateTextBox.Text)
            Dim IGSTtax = Trim(IgstRateTextBox.Text)
            ' Val turns the cess text into a number and CStr turns it back into text, so an empty
            ' box stores "0" and "2.50" stores "2.5". The other rates are stored as trimmed text.
            Dim Cess = CStr(Val(Trim(CessRateTextBox.Text)))

            Dim query As String
            query = String.Empty

            query += "Update GroupMaster set GroupName = @GroupName, HSNCode = @HSNCode, CGSTRate = @CGSTRate, SGSTRate = @SGSTRate, IGSTRate = @IGSTRate, CessRate = @CessRate, UpdatedBy = @CreatedBy, UpdatedOn = @CreatedOn where Id = @Id"

            ' A fresh connection, separate from the form-level one, is used for the transaction
            ' and disposed by the Using block.
            Using cn As New SqlCeConnection(strcon)
                cn.Open()

                Dim tr As SqlCeTransaction = cn.BeginTransaction
                Using cmd As New SqlCeCommand
                    With cmd
                        .Transaction = tr
                        .Connection = cn
                        .CommandType = CommandType.Text
                        .CommandText = query
                    End With
                    With cmd.Parameters
                        .AddWithValue("@GroupName", groupname)
                        .AddWithValue("@HSNCode", AlllTax)
                        .AddWithValue("@CGSTRate", CGSTtax)
                        .AddWithValue("@SGSTRate", SGSTtax)
                        .AddWithValue("@IGSTRate", IGSTtax)
                        .AddWithValue("@CessRate", Cess)
                        .AddWithValue("@CreatedBy", Defaults.CompanyName)
                        ' UpdatedBy receives the company name from Defaults, and UpdatedOn
                        ' receives the current local time.
                        .Add("@CreatedOn", SqlDbType.DateTime).Value = Now()
                        .AddWithValue("@Id", GroupMasterForm.SelectedGroupId)
                    End With

                    'Close conn if error occurs
                    Try
                        cmd.ExecuteNonQuery()
                        ' The transaction is committed immediately, before the success message,
                        ' the log entry and the list refresh.
                        tr.Commit(CommitMode.Immediate)
                        cn.Close()

                        MessageBox.Show(String.Format("Group '{0}' Updated Successfully!!", groupname), "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)

                        DatabaseLogging.LogEvent(String.Format("Group '{0}' updated successfully", groupname), "User", "Group Master Edit")

                        GroupMasterForm.RefreshGroupList()

                        GroupMasterForm.Focus()
                        ' The snapshot is retaken so the Closing handler finds no change and skips
                        ' the discard prompt. SelectedGroupId is cleared before the form closes.
                        getopeningvalue()
                        GroupMasterForm.SelectedGroupId = String.Empty
                        Me.Close()

                    Catch ex As Exception

                        'Rollback Transaction
                        Try
                            ' If the rollback itself throws, the handler logs that error, shows
                            ' the message and leaves before the general error path runs.
                            tr.Rollback()

                        Catch ex1 As Exception
                            DatabaseLogging.LogEvent(ex1.ToString.Substring(0, 250), "Error", "Group Master Edit RB")
                            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Exit Sub

                        End Try

                        'Close Connection
                        If con.State = ConnectionState.Open Then
                            ' This test checks the form-level connection; the transaction's
                            ' connection is closed when its Using block ends.
                            con.Close()
                        End If

                        'Show Error Msg
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Group Master Edit Save")
                    End Try

                End Using

            End Using
        End If

    End Sub

    'Checks if group master has the entered groupname or not
    'Returns True if another non deleted group has the same name, False if not
    Function GroupNameExists(ByVal groupname As String) As Boolean

        ' Opens the shared connection; both return paths close the reader and the connection
        ' before returning.
        con.Open()

        'Check against name of group only for non deleted records
        Dim cmdquery As String = "select GroupName from GroupMaster where GroupName = @GroupName and Deleted = 0 and Not Id = @Id"
        Dim cmd As New SqlCeCommand(cmdquery, con)
        cmd.Parameters.AddWithValue("GroupName", groupname)
        cmd.Parameters.AddWithValue("Id", GroupMasterForm.SelectedGroupId)
        Dim dr As SqlCeDataReader = cmd.ExecuteReader()
        ' Any one row is enough, because it means another non-deleted group already has this name.
        If dr.Read() Then
            dr.Close()
            con.Close()
            Return True
        Else

            dr.Close()
            con.Close()
            Return False

        End If

    End Function

    Private Sub txthsn_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles HsnTextBox.KeyDown
        ' Enter in the HSN box triggers a save, which ends the Enter chain from name to CGST to
        ' HSN.
        If e.KeyCode = Keys.Enter Then
            SaveButton.PerformClick()
            e.Handled = True
        End If
    End Sub

    Private Sub txtgroupname_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles GroupNameTextBox.KeyDown
        ' Enter moves from the name box to CGST, not to the SGST or IGST boxes, whose values come
        ' from CGST.
        If e.KeyCode = Keys.Enter Then
            CgstRateTextBox.Focus()
            e.Handled = True
        End If
    End Sub

    Private Sub txtcgstrate_KeyDown(sender As Object, e As KeyEventArgs) Handles CgstRateTextBox.KeyDown
        If e.KeyCode = Keys.Enter Then
            HsnTextBox.Focus()
            e.Handled = True
        End If
    End Sub

    Private Sub txtcgtrate1_keypress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles CgstRateTextBox.KeyPress

        ' Lets through digits, control keys such as Backspace, and the dot. Any other key is
        ' rejected and the checks below are skipped.
        If Not Char.IsNumber(e.KeyChar) AndAlso Not Char.IsControl(e.KeyChar) AndAlso CStr(e.KeyChar) <> "." Then

            e.Handled = True

            Exit Sub

        End If

        ' Rejects a second dot, so the text holds at most one decimal point.
        If CgstRateTextBox.Text.Contains(".") And CStr(e.KeyChar) = "." Then

            e.Handled = True

        End If

        ' Allows at most three digits after the dot: for "12.345", the length 6 minus the dot
        ' index 2 equals 4, so a fourth decimal digit is rejected.
        If CgstRateTextBox.Text.Contains(".") AndAlso Char.IsNumber(e.KeyChar) AndAlso (CgstRateTextBox.Text.Length - CgstRateTextBox.Text.IndexOf(".")) = 4 Then
            e.Handled = True
        End If

    End Sub

    Private Sub txttax_keypress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles IgstRateTextBox.KeyPress

        If Not Char.IsNumber(e.KeyChar) AndAlso Not Char.IsControl(e.KeyChar) AndAlso CStr(e.KeyChar) <> "." Then

            e.Handled = True

            Exit Sub

        End If

        ' Same single-dot rule as the CGST box.
        If IgstRateTextBox.Text.Contains(".") And CStr(e.KeyChar) = "." Then

            e.Handled = True

        End If

        ' Same three-decimal limit as the CGST box.
        If IgstRateTextBox.Text.Contains(".") AndAlso Char.IsNumber(e.KeyChar) AndAlso (IgstRateTextBox.Text.Length - IgstRateTextBox.Text.IndexOf(".")) = 4 Then
            e.Handled = True
        End If

    End Sub
    Private Sub txtsgstrate_keypress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles SgstRateTextBox.KeyPress

        ' Same filtering as the other rate boxes. Here the dot check is an ElseIf, and the
        ' decimal-limit check below still runs.
        If Not Char.IsNumber(e.KeyChar) AndAlso Not Char.IsControl(e.KeyChar) AndAlso CStr(e.KeyChar) <> "." Then

            e.Handled = True

        ElseIf SgstRateTextBox.Text.Contains(".") And CStr(e.KeyChar) = "." Then

            e.Handled = True

        End If

        ' Same three-decimal limit as the CGST box.
        If SgstRateTextBox.Text.Contains(".") AndAlso Char.IsNumber(e.KeyChar) AndAlso (SgstRateTextBox.Text.Length - SgstRateTextBox.Text.IndexOf(".")) = 4 Then
            e.Handled = True
        End If

    End Sub

    Private Sub txtcgstrate_TextChanged(sender As Object, e As EventArgs) Handles CgstRateTextBox.TextChanged
        ' SGST is set equal to CGST and IGST to twice CGST, so a CGST of "9" gives an SGST of "9"
        ' and an IGST of "18".
        SgstRateTextBox.Text = CDec(Val(CgstRateTextBox.Text)) * 1
        IgstRateTextBox.Text = CDec(Val(CgstRateTextBox.Text)) * 2
        ' When CGST is empty or evaluates to zero, both derived boxes are cleared rather than left
        ' showing "0".
        If Val(CgstRateTextBox.Text) * 2 = 0 Then
            IgstRateTextBox.Text = ""
            SgstRateTextBox.Text = ""
        Else

        End If
    End Sub

    Private Sub Addgroups_Closing(sender As Object, e As CancelEventArgs) Handles Me.Closing

        ' Builds the closing snapshot from the current fields so it can be compared with the one
        ' taken at load or after a save.
        getclosingvalue()

        If AppUtilities.AreStringBuildersDifferent(openingvalue, closingvalue) Then

            If MessageBox.Show("Do you really want to discard data changes and leave the form?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then
                ' Answering No cancels the close and keeps the form open with its edits intact.
                e.Cancel = True
                Me.Focus()
                Exit Sub
            End If
        Else

            GroupMasterForm.Focus()

        End If
        ' The snapshots are released only when the close goes ahead; a cancelled close returns
        ' earlier and keeps them.
        closingvalue = Nothing
        openingvalue = Nothing

    End Sub

    Private Sub txtcess_keypress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles CessRateTextBox.KeyPress

        ' Cess follows the same key filter as the rate boxes.
        If Not Char.IsNumber(e.KeyChar) AndAlso Not Char.IsControl(e.KeyChar) AndAlso CStr(e.KeyChar) <> "." Then

            e.Handled = True

            Exit Sub

        ElseIf CessRateTextBox.Text.Contains(".") And CStr(e.KeyChar) = "." Then

            e.Handled = True

        End If

        ' Cess allows only two decimals: for "1.25", the length 4 minus the dot index 1 equals 3,
        ' so a third decimal digit is rejected.
        If CessRateTextBox.Text.Contains(".") AndAlso Char.IsNumber(e.KeyChar) AndAlso (CessRateTextBox.Text.Length - CessRateTextBox.Text.IndexOf(".")) = 3 Then
            e.Handled = True
        End If


    End Sub

    'Returns True if Group associated in Product Table, returns False if not

    Function ProductsExistForGroup(ByVal groupname As String) As Boolean


        ' Opens the shared connection and closes it on both return paths. The argument is matched
        ' against ProductMaster's GroupName for non-deleted rows.
        con.Open()
        Dim productGroupNameExists As String = "Select GroupName from ProductMaster where GroupName = @Id and Deleted = 0"
        Dim Uomcmd As New SqlCeCommand(productGroupNameExists, con)
        Uomcmd.Parameters.AddWithValue("Id", groupname)
        Dim dr As SqlCeDataReader = Uomcmd.ExecuteReader()

        ' Finding one row is enough to return True.
        If dr.Read() Then

            dr.Close()
            con.Close()

            Return True

        Else

            dr.Close()
            con.Close()

            Return False

        End If

    End Function

    'This code is used to get values from all the values in the entry form once all sections are filled and before save button is clicked
    Private Sub getclosingvalue()

        ' Cleared first so each close attempt compares fresh values rather than text appended on
        ' top of an earlier attempt.
        closingvalue.Clear()
        closingvalue.Append(Trim(GroupNameTextBox.Text))
        closingvalue.Append(Trim(CgstRateTextBox.Text))
        closingvalue.Append(Trim(SgstRateTextBox.Text))
        closingvalue.Append(Trim(IgstRateTextBox.Text))
        closingvalue.Append(Trim(HsnTextBox.Text))
        closingvalue.Append(Trim(CessRateTextBox.Text))

    End Sub

End Class
