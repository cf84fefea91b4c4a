' Edits the name of one brand record picked on the brand master form, which it looks up by the
' selected id. On load it shows the stored name and saves a trimmed copy of the box in sbfrm. On
' closing it saves a second copy in sbto, and a difference between the two triggers a discard
' prompt. Saving checks update rights, title-cases the name and requires it, asks for confirmation
' if that is switched on, and rejects a name already held by another non-deleted brand. It then
' updates the row in a transaction and refreshes the master grid.
Imports System.ComponentModel
Imports System.Data.SqlServerCe
Imports System.Text

Public Class BrandEditForm
    ''' <summary>
    ''' Shared connection used by loadbrand and checkduplicate, each opening and closing it around
    ''' one query; the save path opens its own connection instead.
    ''' </summary>
    Dim connStr As String = BillingData.GetConnectionString()
    Dim conn As SqlCeConnection = New SqlCeConnection(connStr)
    ''' <summary>
    ''' Name as read from the database, used in the confirmation, success and log messages; it stays
    ''' unset when the stored name is null or no row matches.
    ''' </summary>
    Dim dblastvalue As String
    ''' <summary>
    ''' Before and after copies of the trimmed brand name, compared when the form closes to detect
    ''' unsaved edits.
    ''' </summary>
    Dim sbfrm As StringBuilder = New StringBuilder
    Dim sbto As StringBuilder = New StringBuilder
    Private Sub frmeditbrand_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Icon = System.Drawing.Icon.ExtractAssociatedIcon(Application.ExecutablePath)
        ' An empty selected id means there is no record to edit, so the form closes at once.
        If My.Forms.BrandMasterForm._selectedBrandId <> String.Empty Then
            loadbrand(My.Forms.BrandMasterForm._selectedBrandId)
        Else
            ' Close does not stop this handler, and Closing has released the snapshots.
            Me.Close()
            Exit Sub
        End If
        ' Taken after loadbrand so the snapshot holds the loaded name rather than the designer's
        ' initial text.
        clearbfr()
    End Sub
    Private Sub clearbfr()
        sbfrm.Clear()
        sbfrm.Append(Trim(BrandNameBox.Text))
    End Sub
    Private Sub clearaftr()
        sbto.Clear()
        sbto.Append(Trim(BrandNameBox.Text))
    End Sub
    Private Sub loadbrand(ByVal id As String)
        conn.Open()
        Dim qrystr As String = "select BrandName from BrandMaster where Id = @Id"

        Dim cmd As SqlCeCommand = New SqlCeCommand(qrystr, conn)
        cmd.Parameters.AddWithValue("@Id", id)

        Dim reader As SqlCeDataReader = cmd.ExecuteReader()
        ' Only the first row is read; if none matches, the box keeps its text and dblastvalue
        ' stays unset.
        If reader.Read() Then
            If reader("BrandName") IsNot DBNull.Value Then
                BrandNameBox.Text = reader("BrandName").ToString()
                dblastvalue = BrandNameBox.Text
            End If
        End If
        reader.Close()
        conn.Close()
        BrandNameBox.Focus()
    End Sub
    Private Sub txtbrandname_LostFocus(sender As Object, e As EventArgs) Handles BrandNameBox.LostFocus
        ' Applies the same trim and title-case as the save, so the user sees the final form of the
        ' name on leaving the box.
        BrandNameBox.Text = AppUtilities.ToTitleCase(Trim(BrandNameBox.Text))
    End Sub
    Private Sub frmeditbrand_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown

        If e.KeyCode = Keys.Escape Then
            My.Forms.BrandMasterForm.Focus()
            Me.Close()
            e.Handled = True
        ElseIf e.KeyCode = Keys.S Then
            ' Modifiers must equal Control exactly, so for example Ctrl+Shift+S does not save.
            If e.Modifiers = Keys.Control Then
                SaveButton.PerformClick()
                e.Handled = True
            End If
        End If
    End Sub
    Private Sub btnsave_Click(sender As Object, e As EventArgs) Handles SaveButton.Click
        If UserRights.IsAllowed("brand_master", "Update") = False Then
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        ' Normalized again here because Enter or Ctrl+S can start a save without the box ever
        ' losing focus.
        BrandNameBox.Text = AppUtilities.ToTitleCase(Trim(BrandNameBox.Text))
        Dim brandname As String = Trim(BrandNameBox.Text)

        If brandname = "" Then
            MessageBox.Show("Brand name is mandatory!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            BrandNameBox.Focus()
            Exit Sub
        End If

        ' When confirmation is switched off, the empty branch falls through straight to the
        ' duplicate check.
        If My.Forms.DashboardForm.ConfirmActions = False Then

        Else
            Dim updateconfirm As DialogResult = MessageBox.Show($"Are you sure to update brand name '{dblastvalue}'?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
            If updateconfirm = DialogResult.No Then
                Exit Sub
            End If
        End If
        ' Runs after the confirmation, so a duplicate is reported only once the user has agreed to
        ' update.
        Dim chck As Boolean = checkduplicate(brandname)
        If chck = True Then
            MessageBox.Show("Brand name already exist!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            BrandNameBox.Focus()
            Exit Sub
        End If
        Dim sql As String = String.Empty


        ' UpdatedBy receives the company name and UpdatedOn the local time at save.
        sql += "Update BrandMaster set BrandName = @BrandName, UpdatedBy = @CreatedBy, UpdatedOn = @CreatedOn where Id = @Id"


        Using conn As SqlCeConnection = New SqlCeConnection(connStr)
            conn.Open()
            Dim tran As SqlCeTransaction = conn.BeginTransaction()
            Using comm As New SqlCeCommand()
                With comm
                    .Transaction = tran
                    .Connection = conn
                    .CommandType = CommandType.Text
                    .CommandText = sql
                    With .Parameters
                        .AddWithValue("@BrandName", brandname)
                        .AddWithValue("@CreatedBy", Defaults.CompanyName)
                        .Add("@CreatedOn", SqlDbType.DateTime).Value = Now
                        .AddWithValue("@Id", My.Forms.BrandMasterForm._selectedBrandId)
                    End With
                    Try
                        comm.ExecuteNonQuery()
                        ' The affected-row count from ExecuteNonQuery is not checked; success is
                        ' shown whenever no exception is raised.
                        tran.Commit(CommitMode.Immediate)
                        conn.Close()
                        MessageBox.Show($"Brand Name '{dblastvalue}' Updated Successfully!!", "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        DatabaseLogging.LogEvent($"Brand name '{dblastvalue}' updated successfully", "User", "Plan Type Master Edit Save")
                        My.Forms.BrandMasterForm.LoadMainGrid()
                        My.Forms.BrandMasterForm.Focus()
                        ' Retaking the before snapshot makes it equal the box, so the Closing
                        ' handler finds no change and closes without a prompt.
                        clearbfr()
                        ' Clearing the selected id means opening the form again without a new
                        ' selection makes it close at once.
                        My.Forms.BrandMasterForm._selectedBrandId = String.Empty
                        Me.Close()
                    Catch ex As Exception
                        Try
                            ' If the rollback itself fails, only that second error is logged
                            ' before returning, not the original exception.
                            tran.Rollback()
                        Catch ex2 As Exception
                            DatabaseLogging.LogEvent(ex2.ToString.Substring(0, 250), "Error", "Brand Master Edit RB")
                            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Exit Sub
                        End Try
                        If Me.conn.State = ConnectionState.Open Then Me.conn.Close()
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Brand Master Edit Save")
                        Exit Sub
                    End Try
                End With

            End Using
        End Using
    End Sub
    Function checkduplicate(ByVal name As String) As Boolean
        Dim flag As Boolean
        conn.Open()
        ' Leaving out the record being edited lets an unchanged name save without counting as its
        ' own duplicate, and soft-deleted rows are ignored.
        Dim qrystr As String = "select BrandName from BrandMaster where BrandName = @BrandName and Deleted = 0 and Not Id = @Id"
        Dim cmd As SqlCeCommand = New SqlCeCommand(qrystr, conn)
        cmd.Parameters.AddWithValue("BrandName", name)
        cmd.Parameters.AddWithValue("Id", My.Forms.BrandMasterForm._selectedBrandId)
        Dim reader As SqlCeDataReader = cmd.ExecuteReader()
        ' One matching row is enough to report a duplicate; the row's content is not read.
        If reader.Read() Then
            reader.Close()
            conn.Close()
            flag = True


        Else
            reader.Close()
            conn.Close()
            flag = False
        End If
        Return flag
    End Function

    Private Sub txtbrandname_KeyDown(sender As Object, e As KeyEventArgs) Handles BrandNameBox.KeyDown
        ' Enter in the name box goes through the save button, so all of its checks still apply.
        If e.KeyCode = Keys.Enter Then
            SaveButton.PerformClick()
            e.Handled = True
        End If
    End Sub
    Private Sub frmeditbrand_Closing(sender As Object, e As CancelEventArgs) Handles Me.Closing
        clearaftr()
        ' Answering No cancels the close and keeps both snapshots for the next attempt; otherwise
        ' they are released below.
        If AppUtilities.AreStringBuildersDifferent(sbfrm, sbto) Then
            Dim confirm As DialogResult = MessageBox.Show("Do you really want to discard data changes and leave the form?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
            If confirm = DialogResult.No Then
                e.Cancel = True
                Me.Focus()
                Exit Sub
            End If
        Else
            My.Forms.BrandMasterForm.Focus()
        End If
        sbto = Nothing
        sbfrm = Nothing
    End Sub

End Class
