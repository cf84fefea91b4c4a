' Lets a user rename the designation row that DesignationMasterForm picked through its shared
' _selectedDesignationId. On load, the stored name fills the text box and a trimmed snapshot goes
' into str1. Saving checks rights, title-cases the name and requires it to be non-empty. It may
' ask for confirmation, rejects a name already used by another undeleted row, updates inside a
' transaction and reloads the master list. Closing takes a second snapshot into str2 and asks
' before discarding any difference.
Imports System.ComponentModel
Imports System.Data.SqlServerCe
Imports System.Text
Public Class EditDesignationForm

    ''' <summary>
    ''' Each of GetCurrentName and DesignationNameExists opens and closes this shared connection
    ''' within its own call; the update builds a separate connection from cs.
    ''' </summary>
    Dim cs As String = BillingData.GetConnectionString()
    Dim con As New SqlCeConnection(cs)
    ''' <summary>
    ''' Holds the name as loaded, so confirmation and success messages show the value before the
    ''' rename; it stays Nothing if the stored name is DBNull.
    ''' </summary>
    Dim oldNAME As String

    ''' <summary>
    ''' str1 is the baseline text, taken after loading and again after a successful save; str2 is
    ''' taken only when the form closes.
    ''' </summary>
    Dim str1 As New StringBuilder
    Dim str2 As New StringBuilder

    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub
    Private Sub frmeditdesiggination_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Icon = Icon.ExtractAssociatedIcon(Application.ExecutablePath)

        ' An empty id means no row was selected, so the form closes without querying.
        If DesignationMasterForm._selectedDesignationId <> String.Empty Then
            GetCurrentName(DesignationMasterForm._selectedDesignationId)
        Else
            Me.Close()
            Exit Sub
        End If
        ' Taken after GetCurrentName fills the box, so closing an untouched form finds both
        ' snapshots equal.
        SetPreviousData()
    End Sub
    Private Sub SetPreviousData()
        str1.Clear()
        str1.Append(Trim(NameTextBox.Text))
    End Sub
    Private Sub SetLaterData()
        str2.Clear()
        str2.Append(Trim(NameTextBox.Text))
    End Sub
    ''' <summary>
    ''' If no row matches or the name is null, the text box keeps its current text. The Finally
    ''' block closes the reader and connection even when the query throws.
    ''' </summary>
    Private Sub GetCurrentName(ByVal ID As String)
        con.Open()
        Dim reader As SqlCeDataReader = Nothing
        Try
            Dim str As String = "select DesignationName from DesignationMaster where Id = @Id"
            Dim cmd As New SqlCeCommand(str, con)
            cmd.Parameters.AddWithValue("@Id", ID)
            reader = cmd.ExecuteReader()
            If reader.Read Then
                If reader("DesignationName") IsNot DBNull.Value Then
                    NameTextBox.Text = reader("DesignationName").ToString()
                    oldNAME = NameTextBox.Text
                End If
            End If
        Finally
            If reader IsNot Nothing Then reader.Close()
            con.Close()
        End Try
        NameTextBox.Focus()
    End Sub
    ''' <summary>
    ''' If ToTitleCase alters the loaded text, the close check sees a difference from str1 even
    ''' though the user typed nothing.
    ''' </summary>
    Private Sub NameTextBox_LostFocus(sender As Object, e As EventArgs) Handles NameTextBox.LostFocus
        NameTextBox.Text = AppUtilities.ToTitleCase(Trim(NameTextBox.Text))
    End Sub
    Private Sub EditDesignationForm_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            DesignationMasterForm.Focus()
            Me.Close()
            e.Handled = True
        ElseIf e.KeyCode = Keys.S AndAlso e.Modifiers = Keys.Control Then
            SaveButton.PerformClick()
            e.Handled = True
        End If
    End Sub
    Private Sub btnsave_Click(sender As Object, e As EventArgs) Handles SaveButton.Click

        If Not UserRights.IsAllowed("designation_master", "Update") Then
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        'Chk Text Format
        NameTextBox.Text = AppUtilities.ToTitleCase(Trim(NameTextBox.Text))

        ' Re-trimmed after title-casing, so input of only spaces becomes "" and is rejected as
        ' blank.
        Dim name As String = Trim(NameTextBox.Text)


        'Chk For Blankness of Mandatory Fields
        If name = "" Then
            MessageBox.Show("Designation name is mandatory!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            NameTextBox.Focus()
            Exit Sub
        End If

        'Proceed After Verification

        If DashboardForm.ConfirmActions = True Then
            If MessageBox.Show("Are you sure to update designation name '" & oldNAME & "'?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then
                Exit Sub
            End If
        End If

        'Proceed After Affirmation

        'Check Data Existence

        If DesignationNameExists(name) Then
            MessageBox.Show("Designation name already exist!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            NameTextBox.Focus()
            Exit Sub
        End If


        Dim query As String = String.Empty

        ' UpdatedBy and UpdatedOn are filled from the parameters named @CreatedBy and @CreatedOn,
        ' with UpdatedBy set to Defaults.CompanyName.
        query = query & "Update DesignationMaster set DesignationName = @DesignationName, UpdatedBy = @CreatedBy, UpdatedOn = @CreatedOn where Id = @Id"

        Using conn As New SqlCeConnection(cs)

            conn.Open()

            Dim transaction As SqlCeTransaction

            transaction = conn.BeginTransaction()


            Using cmd As New SqlCeCommand()
                With cmd
                    .Transaction = transaction
                    .Connection = conn
                    .CommandType = CommandType.Text
                    .CommandText = query

                    .Parameters.AddWithValue("@DesignationName", name)
                    .Parameters.AddWithValue("@CreatedBy", Defaults.CompanyName)
                    ' Typed explicitly as DateTime rather than inferred by AddWithValue.
                    .Parameters.Add("@CreatedOn", SqlDbType.DateTime).Value = Now
                    .Parameters.AddWithValue("@Id", DesignationMasterForm._selectedDesignationId)

                End With

                Try
                    cmd.ExecuteNonQuery()
                    ' CommitMode.Immediate makes the commit flush to the database file before
                    ' returning.
                    transaction.Commit(CommitMode.Immediate)
                    conn.Close()
                    MessageBox.Show("Designation Name " & "'" & oldNAME & "'" & " Updated Successfully!!", "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    DatabaseLogging.LogEvent("Designation name " & "'" & oldNAME & "'" & " updated successfully", "User", "Designation Master Edit Save")
                    DesignationMasterForm.ReloadDesignations()
                    DesignationMasterForm.Focus()
                    ' Resets the baseline to the saved text before Me.Close, so the closing
                    ' handler finds no difference and skips the discard prompt. For example, str1
                    ' "Clerk" and saved "Head Clerk" would otherwise prompt.
                    SetPreviousData()
                    DesignationMasterForm._selectedDesignationId = String.Empty

                    Me.Close()
                Catch ex As Exception
                    Try
                        ' If the rollback itself fails, only that error is logged and the original
                        ' exception is not.
                        transaction.Rollback()
                    Catch ex1 As Exception
                        DatabaseLogging.LogEvent(ex1.ToString.Substring(0, 250), "Error", "Designation Master Edit RB")
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    End Try
                    If con.State = ConnectionState.Open Then
                        con.Close()
                    End If
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Designation Master Edit Save")
                    Exit Sub
                End Try
            End Using
        End Using
    End Sub
    Function DesignationNameExists(ByVal desiggname As String) As Boolean
        con.Open()
        ' The query returns a row when any other row with Deleted = 0 has an equal name; reading
        ' the first row is enough to decide.
        Dim str As String = "select DesignationName from DesignationMaster where DesignationName = @DesignationName and Deleted = 0 and Not Id = @Id"
        Dim cmd As New SqlCeCommand(str, con)
        cmd.Parameters.AddWithValue("DesignationName", desiggname)
        cmd.Parameters.AddWithValue("Id", DesignationMasterForm._selectedDesignationId)
        Dim reader As SqlCeDataReader = cmd.ExecuteReader()
        If reader.Read Then
            reader.Close()
            con.Close()
            Return True
        Else
            reader.Close()
            con.Close()
            Return False
        End If
    End Function

    Private Sub TextNameKeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles NameTextBox.KeyDown
        ' Enter in the name box goes through the same save path as the button, including all
        ' checks.
        If e.KeyCode = Keys.Enter Then
            SaveButton.PerformClick()
            e.Handled = True
        End If
    End Sub
    Private Sub EditDesignationForm_Closing(ByVal sender As Object, ByVal e As CancelEventArgs) Handles Me.Closing
        SetLaterData()

        ' Example: the form loads "Manager", the user types "Senior Manager" and presses Escape,
        ' so str2 differs and the prompt appears. Answering No cancels the close and keeps both
        ' builders.
        If AppUtilities.AreStringBuildersDifferent(str1, str2) Then
            If MessageBox.Show("Do you really want to discard data changes and leave the form?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then
                e.Cancel = True
                Me.Focus()
                Exit Sub
            End If
        Else
            DesignationMasterForm.Focus()
        End If

        ' Reached when the close proceeds, that is, with no change or when the user agrees to
        ' discard.
        str2 = Nothing
        str1 = Nothing
    End Sub
End Class
