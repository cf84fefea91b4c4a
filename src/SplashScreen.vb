' Fills the splash labels and logo from branding and assembly version data on load, then, once
' shown, loads printers and keeps a launch counter in misc01.config beside the executable, purging
' old event logs and compacting the SQL CE database when the counter reaches 30.
Imports System.IO

Public NotInheritable Class SplashScreen

    ''' <summary>
    ''' Read when the form is constructed and used only by the compaction below.
    ''' </summary>
    Private strdba As String = BillingData.GetConnectionString()
    Private Sub SplashScreen_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        AppInfo.LoadBranding()
        TaglineLabel.Text = AppInfo.Tagline
        PictureBox1.Image = ImageResources.ResourceManager.GetObject(AppInfo.LogoResourceName)
        ApplicationTitleLabel.Text = AppInfo.ApplicationTitle
        VersionLabel.Text = System.String.Format("Version {0}.{1}.{2}.{3}", _
                                            My.Application.Info.Version.Major, My.Application.Info.Version.Minor, My.Application.Info.Version.Build, My.Application.Info.Version.Revision)
        CopyrightLabel.Text = My.Application.Info.Copyright
    End Sub

    Private Sub SplashScreen_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown

        BillingData.AddPrinterColumns()
        BillingData.LoadPrinters()
        ' Any exception is swallowed, so counter or maintenance problems never stop the splash.
        Try
            Dim ver As Integer = 0
            If (File.Exists(Path.Combine(Application.StartupPath, "misc01.config"))) Then
                ' Val takes the leading number, so unreadable text counts as 0.
                ver = CInt(Val(File.ReadAllText(Path.Combine(Application.StartupPath, "misc01.config"))))
            End If

            ' A file holding "30" triggers maintenance and resets to "0", while "5" becomes "6".
            If ver >= 30 Then
                DatabaseChecks.PurgeOldEventLogs()
                Using en As New SqlServerCe.SqlCeEngine(strdba)
                    en.Compact(Nothing)
                End Using

                File.Delete(Path.Combine(Application.StartupPath, "misc01.config"))
                Using sw As New StreamWriter(Path.Combine(Application.StartupPath, "misc01.config"))
                    sw.Write("0")
                End Using
            Else

                File.Delete(Path.Combine(Application.StartupPath, "misc01.config"))
                Using sw As New StreamWriter(Path.Combine(Application.StartupPath, "misc01.config"))
                    sw.Write(ver + 1)
                End Using
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub PictureBox1_Click(sender As Object, e As EventArgs) Handles PictureBox1.Click

    End Sub
End Class
