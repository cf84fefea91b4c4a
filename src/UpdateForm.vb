' Downloads an update archive into the application folder as soon as the form loads, showing
' progress as it arrives. When the download completes, it unpacks the archive over the application
' folder and runs the bundled installer. The WebClient is created in DownloadFile, and its events
' drive the rest. Progress events set isDownlaod once 100% is reported, and the completion handler
' installs only when that flag is set. Closing the form cancels any download still running.
Imports System.ComponentModel
Imports System.IO.Compression
Imports System.Management
Imports System.Net
Imports Newtonsoft.Json

Public Class UpdateForm
    ''' <summary>
    ''' Set only by the progress handler at 100%. It gates extraction in the completion handler, so
    ''' a download that ends without a 100% report installs nothing.
    ''' </summary>
    Dim isDownlaod As Boolean = False
    Dim FailToConnect As Boolean = False
    Private WithEvents downloader As WebClient
    Dim filetodownload As String = "whatsappupdate.zip"

    Sub New()
        InitializeComponent()
    End Sub

    Private Sub frmdownloadinstall_Load(sender As Object, e As EventArgs) Handles Me.Load
        Try
            DownloadFile("https://updates.example/" & filetodownload, filetodownload)
        Catch ex As Exception
            MessageBox.Show("Something Wrong Happened While Downloading!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub DownloadFile(url As String, filename As String)
        Dim defaultpath As String = String.Empty
        DownloadProgressBar.Visible = True
        downloader = New WebClient
        ' Returns at once. The file is saved in the application folder under the name passed in,
        ' and the handlers below report progress and completion.
        downloader.DownloadFileAsync(New Uri(url), My.Application.Info.DirectoryPath & "\" & filename)
    End Sub

    Private Sub downloader_DownloadProgressChanged(sender As Object, e As DownloadProgressChangedEventArgs) Handles downloader.DownloadProgressChanged
        StatusLabel.Text = "Downloading files . . . " + e.ProgressPercentage.ToString() + "%"
        DownloadProgressBar.Value = e.ProgressPercentage
        If e.ProgressPercentage = 100 Then
            isDownlaod = True
        End If
    End Sub

    Private Sub downloader_DownloadFileCompleted(sender As Object, e As System.ComponentModel.AsyncCompletedEventArgs) Handles downloader.DownloadFileCompleted
        If e.Error IsNot Nothing AndAlso Not e.Cancelled Then
            MessageBox.Show("Something Wrong Happened While Downloading!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Me.Close()
        ElseIf isDownlaod = True Then
            ' ExtractToDirectory refuses a file that is already there, so the files are taken out into a new empty folder
            ' and then moved over those of an earlier update.
            Dim extractedPath As String = System.IO.Path.Combine(System.IO.Path.GetTempPath(), System.IO.Path.GetRandomFileName())
            ZipFile.ExtractToDirectory(My.Application.Info.DirectoryPath & "\" & Me.filetodownload, extractedPath)
            My.Computer.FileSystem.MoveDirectory(extractedPath, My.Application.Info.DirectoryPath, True)
            Dim myProcess As New Process()
            myProcess.StartInfo.FileName = My.Application.Info.DirectoryPath & "\" & "vcredist_x86.exe"
            myProcess.StartInfo.WorkingDirectory = "C:\temp\"
            myProcess.StartInfo.Arguments = " /q /norestart"
            myProcess.Start()
            ' WaitForExit holds this handler until the installer ends, so the success message
            ' appears only after it finishes.
            myProcess.WaitForExit()
            MessageBox.Show(String.Format("Required files are downloaded successfully." & Environment.NewLine & Environment.NewLine & "Please restart application to start using WhatsApp."), "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Me.Close()
        End If
    End Sub

    Private Sub CloseNotification(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        ' Stops a download still in progress when the form closes.
        Me.downloader.CancelAsync()
    End Sub

End Class
