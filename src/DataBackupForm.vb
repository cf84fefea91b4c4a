' Copies the selected company's data file from the application's DATA folder into a folder the
' user picks, naming the copy after the company code and the current day. The browse label fills
' PathBox from a folder dialog. The start button reads PathBox, checks that the source file
' exists, copies it and closes the form on success. Both the window title and the company code
' come from shared fields on CompanyManagementForm, so a company must already be selected there.
Imports System.Data.SqlServerCe
Imports System.IO

Public Class DataBackupForm
    Private Sub frmrestoretool_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Icon = System.Drawing.Icon.ExtractAssociatedIcon(Application.ExecutablePath)
        Me.Text = CompanyManagementForm._selectedCompanyName & " - Data Backup Tool"
    End Sub
    ''' <summary>
    ''' Only a confirmed dialog changes PathBox; cancelling keeps any typed or earlier path.
    ''' </summary>
    Private Sub lblbrowse_Click(sender As Object, e As EventArgs) Handles BrowseLabel.Click
        Using fdlg As FolderBrowserDialog = New FolderBrowserDialog()
            Dim path As String = String.Empty
            If fdlg.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                PathBox.Text = fdlg.SelectedPath
            End If
        End Using
    End Sub
    Private Sub btnrestore_Click(sender As Object, e As EventArgs) Handles StartButton.Click
        ' Trim makes a box holding only spaces count as empty, so no copy is tried into a blank
        ' path.
        If Trim(PathBox.Text) = "" Then
            MessageBox.Show("Please enter or select valid folder!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        ' The source is <app folder>\DATA\<company code>.db, for example DATA\C01.db for code C01.
        Dim srcfile As String = My.Application.Info.DirectoryPath & "\DATA\" & CompanyManagementForm._selectedCompanyCode & ".db"
        Dim constrs As String = BillingData.GetSettingValue(srcfile)
        Dim srcconnection As New SqlCeConnection(constrs)
        If Not File.Exists(srcfile) Then
            MessageBox.Show("Source data file is not available!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        Dim bkppath As String = Trim(PathBox.Text)
        ' The day is formatted dd-MMM-yyyy, its hyphens are stripped and the whole name is
        ' uppercased, so code C01 gives C01-BACKUP followed by the two-digit day, the uppercased
        ' month abbreviation and the four-digit year; the name changes only once per day.
        Dim bkpdate As String = Format(Now(), "dd-MMM-yyyy")
        Dim bkpfile As String = CompanyManagementForm._selectedCompanyCode & "-BACKUP" & (bkpdate).Replace("-", "")
        Dim bkpf As String = bkppath & "\" & bkpfile.ToUpper & ".db"
        ' Every exit after this point resets the cursor to Default before its message is shown.
        Me.Cursor = Cursors.WaitCursor
        ' A second backup on the same day replaces the first. File.Copy is asked to overwrite,
        ' since without it the copy would throw if the file already existed.
        If File.Exists(srcfile) Then
            Try
                File.Copy(srcfile, bkpf, True)
                Me.Cursor = Cursors.Default
                MessageBox.Show("Data Backup Completed Successfully!!", "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Me.Close()
            Catch ex As Exception
                Me.Cursor = Cursors.Default
                MessageBox.Show("System Backup Failure Detected!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End Try
        Else
            Me.Cursor = Cursors.Default
            MessageBox.Show("Source data file is not available!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        Me.Cursor = Cursors.Default
    End Sub
    ''' <summary>
    ''' Escape gives focus back to the company list form before this one closes.
    ''' </summary>
    Private Sub frmrestoretool_keydown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Escape Then
            CompanyManagementForm.Focus()
            Me.Close()
            e.Handled = True
        End If
    End Sub
End Class
