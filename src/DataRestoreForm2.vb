' Restores application data from a user-chosen backup .db file. The chosen path goes to
' BillingData.GetSettingValue to get a connection string, and a test open of that connection
' decides whether the file is accepted. An accepted file is copied over DATA\COMP001.db in the
' application folder, and the application then restarts. The restored flag links the restore
' button to the closing handler, so that only a user close without a successful restore exits the
' application.
Imports System.Data.SqlServerCe

Public Class DataRestoreForm2
   ''' <summary>
   ''' Set only after a successful copy, and read by the closing handler.
   ''' </summary>
   Dim restored As Boolean = False

   Private Sub frminvaliddatabase_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
      Me.Icon = System.Drawing.Icon.ExtractAssociatedIcon(System.Windows.Forms.Application.ExecutablePath)
      Me.Text = AppInfo.ProductTitle & " Data Restore Tool"
      LogoBox.Image = ImageResources.ResourceManager.GetObject(AppInfo.LogoResourceName)
   End Sub

    Private Sub btnrestore_Click(sender As System.Object, e As System.EventArgs) Handles RestoreButton.Click
      If Trim(PathTextBox.Text) = "" Then
         MessageBox.Show("Please enter or select valid data file!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
         Exit Sub
      End If

      Dim customerdata As String = Trim(PathTextBox.Text)
      ' The connection is opened and closed immediately, only as a check. Any exception, whether
      ' from the path or the connection string, rejects the file before the live data is touched.
      Dim connect As New SqlCeConnection(BillingData.GetSettingValue(customerdata))
      Try
         connect.Open()
         connect.Close()
      Catch ex As Exception
         MessageBox.Show("Invalid Restore Database File!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
         Exit Sub
      End Try
      Cursor = Cursors.WaitCursor
      ' This is the fixed live-data location that the backup replaces.
      Dim path As String = My.Application.Info.DirectoryPath & "\DATA\" & "COMP001.db"

      Try
         ' File.Copy without overwrite throws if the target exists, so the old file is deleted
         ' first.
         If System.IO.File.Exists(path) = True Then
            System.IO.File.Delete(path)
         End If

         If System.IO.File.Exists(customerdata) = True Then
            Try
               System.IO.File.Copy(customerdata, path)
               Cursor = Cursors.Default
               MessageBox.Show("Data Restoration Completed Successfully!!", "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
               ' The flag is set before Restart so that the closing handler does not call
               ' Application.Exit.
               restored = True
               Application.Restart()
            Catch ex As Exception
               Cursor = Cursors.Default
               MessageBox.Show("System Restore Failure Detected!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
               Exit Sub
            End Try
         Else
            Cursor = Cursors.Default
            MessageBox.Show("System Restore Failure Detected!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
         End If

      Catch ex As Exception
         Cursor = Cursors.Default
         MessageBox.Show("System Restore Failure Detected!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
         Exit Sub
      End Try
      Cursor = Cursors.Default
   End Sub

    Private Sub lblprimarybrowse_Click(sender As Object, e As System.EventArgs) Handles BrowseLabel.Click
      Dim open As New OpenFileDialog
      Dim primarydata As String = String.Empty

      open.Title = "Locate Backup Data File"
      open.InitialDirectory = "C:\"
      open.Filter = "Data Files (*.db)|*.db"
      open.FilterIndex = 2
      open.RestoreDirectory = True

      If open.ShowDialog() = Windows.Forms.DialogResult.OK Then
         PathTextBox.Text = open.FileName
      End If
   End Sub
   Private Sub frminvaliddatabase_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
      ' A user close before any restore exits the whole application.
      If e.CloseReason = CloseReason.UserClosing And restored = False Then
         Application.Exit()
      End If
   End Sub

End Class
