' Restores a company's live SQL Server Compact data file from a backup file chosen by the user.
' Browse fills the path box, and Start runs the checks in order: role, a non-blank path, a test
' connection, and that the path is not the live file. Only then does Start replace the live file.
' The live file's location comes from the DATA folder under the application directory and the
' company code held by CompanyManagementForm.
Imports System.IO
Imports System.Data.SqlServerCe

Public Class DataRestoreForm
    Dim io As Boolean = False
    Private Sub frmbackup_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Icon = Icon.ExtractAssociatedIcon(Application.ExecutablePath)
        ' The window title pairs the currently selected company's name with the tool name.
        Me.Text = CompanyManagementForm._selectedCompanyName & " - Data Restore Tool"
    End Sub

    Private Sub frmbackup_KD(sender As Object, e As KeyEventArgs) Handles MyBase.KeyDown
        ' Escape hands focus back to the company form before closing, and marks the key handled.
        If e.KeyCode = Keys.Escape Then
            CompanyManagementForm.Focus()
            Close()
            e.Handled = True
        End If
    End Sub

    Private Sub StartButton_Click(sender As Object, e As EventArgs) Handles StartButton.Click

        ' Blocks the restore only when admin mode is on and the "data.backup" role check fails; in
        ' every other case it goes on.
        If AccessControl.IsAdminMode AndAlso Not AccessControl.IsRoleValid("data.backup") Then
            MessageBox.Show("This data restore feature is not available in the Lite Edition.", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        If Trim(PathTextBox.Text) = "" Then
            MessageBox.Show("Please enter or select valid data file!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        Dim p As String
        p = Trim(PathTextBox.Text)

        ' The connection string is built from the chosen path by BillingData.GetSettingValue. The
        ' connection is opened and closed straight away only as a probe, so a failure in Open or
        ' Close stops the restore before any file is touched.
        Dim scon As New SqlCeConnection(BillingData.GetSettingValue(p))
        Try
            scon.Open()
            scon.Close()
        Catch ex As Exception
            MessageBox.Show("Invalid Restore Database File!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End Try
        Me.Cursor = System.Windows.Forms.Cursors.WaitCursor

        Dim sourceFile As String
        ' For example, company code C01 gives the path <app folder>\DATA\C01.db.
        sourceFile = My.Application.Info.DirectoryPath() & "\" & "DATA\" & CompanyManagementForm._selectedCompanyCode & ".db"
        ' Full paths are compared ignoring case, so any spelling of the live path is refused.
        If String.Equals(Path.GetFullPath(sourceFile), Path.GetFullPath(p), StringComparison.OrdinalIgnoreCase) Then
            Me.Cursor = System.Windows.Forms.Cursors.Default
            MessageBox.Show("Oops!! It seems that you are trying to restore data from the application data file. You need to restore data from valid backup data file!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        Try
            ' The backup is copied beside the live file first, then the live file is deleted and the
            ' copy renamed into place; any exception from copy, delete or rename lands in a catch
            ' that shows the failure message and leaves the form open.
            Dim staged As String = sourceFile & ".tmp"
            ' Overwrite is allowed, so a .tmp left behind by an earlier failed run is replaced.
            File.Copy(p, staged, True)
            ' The delete is skipped when no live file exists yet, so a first-time restore still
            ' works.
            If File.Exists(sourceFile) Then
                File.Delete(sourceFile)
            End If
            ' The staged copy is moved into place only if the chosen backup still exists at this
            ' point. Otherwise the failure message is shown and the form stays open.
            If File.Exists(p) Then
                Try
                    File.Move(staged, sourceFile)
                    Me.Cursor = System.Windows.Forms.Cursors.Default
                    MessageBox.Show("Data Restoration Completed Successfully!!", "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Me.Close()
                Catch ex As Exception
                    Me.Cursor = System.Windows.Forms.Cursors.Default
                    MessageBox.Show("System Restore Failure Detected!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End Try
            Else
                Me.Cursor = System.Windows.Forms.Cursors.Default
                MessageBox.Show("System Restore Failure Detected!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If
        Catch ex As Exception
            Me.Cursor = System.Windows.Forms.Cursors.Default
            MessageBox.Show("System Restore Failure Detected!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End Try
        ' Also reached after a successful Close, so the cursor always ends as the default.
        Me.Cursor = System.Windows.Forms.Cursors.Default
    End Sub

    Private Sub BrowseLabel_Click(sender As Object, e As EventArgs) Handles BrowseLabel.Click
        ' The Using block disposes the dialog when the click handler ends.
        Using fileDialog As OpenFileDialog = New OpenFileDialog()
        fileDialog.Title = "Locate ZalvoVia Data File"
        fileDialog.InitialDirectory = "C:\"
        fileDialog.Filter = "Data Files (*.db)|*.db"
        fileDialog.FilterIndex = 2
        ' Returns the process's current directory to where it was before the user browsed in the
        ' dialog.
        fileDialog.RestoreDirectory = True
        If fileDialog.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            PathTextBox.Text = fileDialog.FileName
        End If
        End Using
    End Sub
End Class
