' Copies the application's live database file into up to two backup folders read from the
' AppSettings table, then exits the application. Loading the form checks access and enables
' PollTimer. Its tick reads the settings through the shared connection, and StartBackup hands the
' copying to BackupWorker. PerformBackup picks the folders from _backupMode and the auto flags,
' and each copy method appends any failure text to _backupError. The completion handler reports
' either a worker exception or those collected messages, then calls Application.Exit.
Imports System.Data.SqlServerCe

Public Class BackupProgressForm
    ''' <summary>
    ''' The connection is opened and closed only inside GetSettings, and the tick handler checks its
    ''' state afterwards.
    ''' </summary>
    Dim _CONSTR As String = BillingData.GetConnectionString()
    Dim _CONN As New SqlCeConnection(_CONSTR)
    Dim _primaryFolderPath As String = String.Empty
    Dim _secondaryFolderPath As String = String.Empty
    Dim _primaryAutoStatus As Boolean = False
    Dim _secondaryAutoStatus As Boolean = False
    ''' <summary>
    ''' Nothing in this class assigns _backupMode. Only "Manual" or "Auto" leads to a copy, so with
    ''' the empty default the worker copies nothing and the application simply exits.
    ''' </summary>
    Friend _backupMode As String = String.Empty
    ''' <summary>
    ''' Filled on the worker thread and read in the completion handler, which runs only after the
    ''' work ends. It holds one line per failed copy.
    ''' </summary>
    Dim _backupError As String = String.Empty

    Private Sub BackupProgressForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Icon = Icon.ExtractAssociatedIcon(System.Windows.Forms.Application.ExecutablePath)
        Me.Text = AppInfo.AppName + " Data Backup Tool"
        ' Outside admin mode the timer starts with no role check. In admin mode the data.backup
        ' role is required, and without it the form closes with an alert and no backup is started.
        If AccessControl.IsAdminMode Then
            If AccessControl.IsRoleValid("data.backup") Then
                PollTimer.Enabled = True
            Else
                PollTimer.Enabled = False
                BackupWorker.CancelAsync()
                Me.Close()
                MessageBox.Show("This data backup feature is not available in the Lite Edition.", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If
        Else
            PollTimer.Enabled = True
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Runs once, because the timer is disabled at the start and every failure path exits the
    ''' application.
    ''' </summary>
    Private Sub PollTimer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PollTimer.Tick
        PollTimer.Enabled = False
        Try
            GetSettings()
            ' GetSettings closes the connection in its Finally block, so this branch is the usual
            ' one. The else branch closes it once more and gives up if it is still not closed.
            If _CONN.State = ConnectionState.Closed Then
                StartBackup()
            Else
                _CONN.Close()
                If _CONN.State = ConnectionState.Closed Then
                    StartBackup()
                Else
                    MessageBox.Show("System Backup Failure Detected!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Application.Exit()
                    Exit Sub
                End If
            End If
        Catch ex As Exception
            MessageBox.Show("System Backup Failure Detected!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Application.Exit()
            Exit Sub
        End Try
        PollTimer.Enabled = False
    End Sub

    Private Sub StartBackup()
        ' A missing or NULL path column leaves its field empty. With both fields empty nothing can
        ' be copied, so the form closes instead of starting the worker.
        If _primaryFolderPath = String.Empty And _secondaryFolderPath = String.Empty Then
            MessageBox.Show("No Backup Paths Available!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Me.Close()
            Exit Sub
        Else
            BackupWorker.RunWorkerAsync()
        End If
    End Sub

    Private Sub GetSettings()
        _CONN.Open()
        Dim query As String = "Select BackupPPath, BackupSPath, BackupPrimaryAuto, BackupSecondaryAuto from AppSettings"
        Dim RDR As SqlCeDataReader = Nothing
        Try
        ' Only the first row of AppSettings is read. If the table is empty every field keeps its
        ' default, and StartBackup then reports that no paths are available.
        RDR = New SqlCeCommand(query, _CONN).ExecuteReader
        If RDR.Read Then
            If (RDR("BackupPPath") IsNot DBNull.Value) Then
                _primaryFolderPath = RDR("BackupPPath").ToString
            End If

            If (RDR("BackupSPath") IsNot DBNull.Value) Then
                _secondaryFolderPath = RDR("BackupSPath").ToString
            End If

            ' A NULL flag stays False, so in Auto mode that folder is skipped.
            If (RDR("BackupPrimaryAuto") IsNot DBNull.Value) Then
                If CBool(RDR("BackupPrimaryAuto")) = True Then
                    _primaryAutoStatus = True
                Else
                    _primaryAutoStatus = False
                End If
            End If

            If (RDR("BackupSecondaryAuto") IsNot DBNull.Value) Then
                If CBool(RDR("BackupSecondaryAuto")) = True Then
                    _secondaryAutoStatus = True
                Else
                    _secondaryAutoStatus = False
                End If
            End If
        End If
        Finally
            If RDR IsNot Nothing Then RDR.Close()
            _CONN.Close()
        End Try
    End Sub

    Private Sub BackupWorker_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackupWorker.DoWork
        PerformBackup()
    End Sub

    Private Sub PerformBackup()
        ' Manual mode copies to every configured folder whatever the auto flags say, while Auto
        ' mode also needs the matching flag to be True. A failed first copy is recorded, not
        ' thrown, so the second copy still runs.
        If _backupMode = "Manual" Then
            If _primaryFolderPath <> "" Then
                BackupPrimaryPath()
            End If
            If _secondaryFolderPath <> "" Then
                BackupSecondaryPath()
            End If
        End If
        If _backupMode = "Auto" Then
            If _primaryAutoStatus = True Then
                If _primaryFolderPath <> "" Then
                    BackupPrimaryPath()
                End If
            End If
            If _secondaryAutoStatus = True Then
                If _secondaryFolderPath <> "" Then
                    BackupSecondaryPath()
                End If
            End If
        End If
    End Sub
    Public Sub BackupPrimaryPath()
        ' The date uses day, abbreviated month and year with the hyphens removed, and ToUpper
        ' makes the whole name upper case. Every run on the same day therefore targets the same
        ' file and replaces the earlier copy.
        Dim Fname As String = Format(Now, "dd-MMM-yyyy")
        Fname = "BACKUP" + Fname.Replace("-", "")
        ' The source is the live database in the application's DATA folder, named by
        ' BillingData.ComponentCode. If that file does not exist the method does nothing and
        ' records no error.
        Dim p1 As String = My.Application.Info.DirectoryPath & "\DATA\" & BillingData.ComponentCode & ".db"
        Dim p2 As String = _primaryFolderPath + "\" + Fname.ToUpper + ".db"
        ' The copy goes to a temporary file first, and the old file is replaced only after the
        ' copy succeeds.
        If IO.File.Exists(p1) Then
            Try
                IO.File.Copy(p1, p2 + ".tmp", True)
                If IO.File.Exists(p2) Then
                    IO.File.Delete(p2)
                End If
                IO.File.Move(p2 + ".tmp", p2)
            Catch ex As Exception
                ' Errors are collected rather than shown because this method runs on the worker
                ' thread.
                _backupError &= ex.Message & Environment.NewLine
            End Try
        End If
    End Sub

    Public Sub BackupSecondaryPath()
        Dim Fname As String = Format(Now, "dd-MMM-yyyy")
        Fname = "BACKUP" + Fname.Replace("-", "")
        Dim p1 As String = My.Application.Info.DirectoryPath & "\DATA\" & BillingData.ComponentCode & ".db"
        Dim p2 As String = _secondaryFolderPath + "\" + Fname.ToUpper + ".db"
        ' Same steps as BackupPrimaryPath; only the target folder differs.
        If IO.File.Exists(p1) Then
            Try
                IO.File.Copy(p1, p2 + ".tmp", True)
                If IO.File.Exists(p2) Then
                    IO.File.Delete(p2)
                End If
                IO.File.Move(p2 + ".tmp", p2)
            Catch ex As Exception
                _backupError &= ex.Message & Environment.NewLine
            End Try
        End If
    End Sub

    Private Sub BackupWorker_RunWorkerCompleted(ByVal sender As System.Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackupWorker.RunWorkerCompleted
        ' e.Error is set when PerformBackup throws outside the per-copy catches, and it takes
        ' precedence over the collected messages. The application exits in every case, and a
        ' successful run shows no message.
        If e.Error IsNot Nothing Then
            MessageBox.Show("System Backup Failure Detected!! " & e.Error.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        ElseIf _backupError <> String.Empty Then
            MessageBox.Show("System Backup Failure Detected!! " & _backupError, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
        Application.Exit()
    End Sub
End Class
