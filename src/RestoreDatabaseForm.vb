' Replaces the live database file in the application's DATA folder with a backup file the user
' chooses, then restarts the application. StartButton_Click checks the chosen file in steps before
' copying: it must open as a database, pass IsIncompatibleDataFile, and differ from the live file
' path. _Successfull links the button handler to FormClosing, so a user who closes the form before
' a successful restore exits the whole application.
Imports System.Data.SqlServerCe

Public Class RestoreDatabaseForm
    ''' <summary>
    ''' Set just before Application.Restart so the closing handler skips Application.Exit during the
    ''' restart.
    ''' </summary>
    Private _Successfull As Boolean = False
    Private Sub RestoreDatabaseForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Icon = Icon.ExtractAssociatedIcon(Application.ExecutablePath)
        Me.Text = AppInfo.AppName + " Data Restore Tool"
    End Sub

    Private Sub StartButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StartButton.Click
        If Trim(PathTextBox.Text) = "" Then
            MessageBox.Show("Please enter or select valid data file!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        Dim sourcepath = Trim(PathTextBox.Text)
        Dim tempconn As New SqlCeConnection(BillingData.GetSettingValue(sourcepath))
        ' Opening and closing at once only checks that the file can be used as a database.
        ' tempconn is then passed, closed, to IsIncompatibleDataFile.
        Try
            tempconn.Open()
            tempconn.Close()
        Catch ex As Exception
            MessageBox.Show("Invalid Restore Database File!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End Try
        If IsIncompatibleDataFile(tempconn) = False Then
            MessageBox.Show("Data file do not belongs to this edition!! Use correct data file to continue.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Application.Exit()
            Exit Sub
        End If
        Me.Cursor = Cursors.WaitCursor
        Dim p1 As String = My.Application.Info.DirectoryPath & "\DATA\COMP001.db"
        ' The check compares the path strings exactly, so it matches only when the entered text
        ' equals this path character for character.
        If p1 = sourcepath Then
            Me.Cursor = Cursors.Default
            MessageBox.Show("Oops!! It seems that you are trying to restore data from the application data file. You need to restore data from valid backup data file!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        Try
            ' The backup is first copied beside the live file. File.Move throws when the target
            ' exists, so the live file is removed only after that copy succeeds.
            Dim p1tmp As String = p1 & ".tmp"
            ' Overwrite is allowed so that a .tmp file left by an earlier attempt does not block
            ' this copy.
            IO.File.Copy(sourcepath, p1tmp, True)
            If IO.File.Exists(p1) = True Then
                IO.File.Delete(p1)
            End If
            ' By this point the live file has been deleted, so if the move fails the restored data
            ' exists only in the .tmp file beside it.
            If IO.File.Exists(sourcepath) = True Then
                Try
                    IO.File.Move(p1tmp, p1)
                    Me.Cursor = Cursors.Default
                    MessageBox.Show("Data Restoration Completed Successfully!!", "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    _Successfull = True
                    Application.Restart()
                Catch ex As Exception
                    Me.Cursor = Cursors.Default
                    MessageBox.Show("System Restore Failure Detected!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End Try
            Else
                Me.Cursor = Cursors.Default
                MessageBox.Show("System Restore Failure Detected!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            MessageBox.Show("System Restore Failure Detected!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End Try
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub BrowseLabel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BrowseLabel.Click
        Dim openFileDialog1 As New OpenFileDialog()
        Dim installationPath As String = String.Empty
        openFileDialog1.Title = "Locate ZalvoVia Data File"
        openFileDialog1.InitialDirectory = "C:\"
        openFileDialog1.Filter = "Data Files (*.db)|*.db"
        openFileDialog1.FilterIndex = 2
        openFileDialog1.RestoreDirectory = True
        Dim result As DialogResult = openFileDialog1.ShowDialog()
        If result = System.Windows.Forms.DialogResult.OK Then
            PathTextBox.Text = openFileDialog1.FileName
        End If
    End Sub

    ''' <summary>
    ''' Only a close with the UserClosing reason before _Successfull is set exits the application.
    ''' Any other close reason leaves shutdown to whatever caused it.
    ''' </summary>
    Private Sub RestoreDatabaseForm_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If e.CloseReason = CloseReason.UserClosing And _Successfull = False Then
            Application.Exit()
        End If
    End Sub

    ''' <summary>
    ''' Returns False when the TaxSlabs table can be queried, and True when any step throws, for
    ''' example on a missing table or a file that cannot be opened. It opens the passed connection
    ''' itself, and in both cases the connection is closed when it returns.
    ''' </summary>
    Public Function IsIncompatibleDataFile(conn As SqlCeConnection) As Boolean
        Try
            conn.Open()
            Dim query As String = "Select Name from TaxSlabs"
            Dim dr As SqlCeDataReader = New SqlCeCommand(query, conn).ExecuteReader
            dr.Read()
            dr.Close()
            conn.Close()
            Return False
        Catch ex As Exception
            If conn.State = ConnectionState.Open Then
                conn.Close()
            End If
            Return True
        End Try
    End Function
End Class
