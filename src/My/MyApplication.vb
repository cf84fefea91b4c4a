' Sets up the Visual Basic application framework for this program: one instance only, Windows
' authentication, visual styles, a splash screen, and DatabaseUpgradeForm as the main form. The
' application exits once every form has closed. Startup and unhandled exceptions are handed to
' NumericTypes.Execute, each with its own integer. A second launch stays in this process and
' brings forward a window that is already visible.
Imports DevExpress.XtraEditors
Imports DevExpress.Utils
Imports System.Drawing.Imaging
Imports System.Web.UI.WebControls
Imports System.Drawing.Text

Namespace My
Partial Class MyApplication

    <Global.System.Diagnostics.DebuggerStepThrough()>
    Public Sub New()
        MyBase.New(Global.Microsoft.VisualBasic.ApplicationServices.AuthenticationMode.Windows)
        ' Later launches raise StartupNextInstance here instead of starting a second process.
        Me.IsSingleInstance = True
        Me.EnableVisualStyles = True
        ' Settings changed at run time are not saved on exit unless code saves them.
        Me.SaveMySettingsOnExit = False
        ' Closing the upgrade form does not end the application while another form, such as the
        ' dashboard, is still open.
        Me.ShutdownStyle = Global.Microsoft.VisualBasic.ApplicationServices.ShutdownMode.AfterAllFormsClose
    End Sub

    <Global.System.Diagnostics.DebuggerStepThrough()>
    Protected Overrides Sub OnCreateMainForm()
        ' My.Forms returns the form's default instance and creates it on first access.
        Me.MainForm = My.Forms.DatabaseUpgradeForm
    End Sub

    <Global.System.Diagnostics.DebuggerStepThrough()>
    Protected Overrides Sub OnCreateSplashScreen()
        Me.SplashScreen = My.Forms.SplashScreen
    End Sub

    Private Sub MyApplication_Startup(ByVal sender As Object, ByVal e As Microsoft.VisualBasic.ApplicationServices.StartupEventArgs) Handles Me.Startup
        Call New NumericTypes().Execute(New Object() {Me, sender, e}, 1426388)
    End Sub

    Private Sub MyApplication_StartupNextInstance(ByVal sender As Object, ByVal e As Microsoft.VisualBasic.ApplicationServices.StartupNextInstanceEventArgs) Handles Me.StartupNextInstance
        ' Only the first visible window in the order DashboardForm, HomeForm is
        ' handled, so a second launch never brings up more than one window.
        If My.Forms.DashboardForm.Visible Then
            ' A minimized window is maximized, not restored to its old size. Activate runs only
            ' when the window is not minimized.
            If My.Forms.DashboardForm.WindowState = FormWindowState.Minimized Then
                My.Forms.DashboardForm.WindowState = FormWindowState.Maximized
            Else
                My.Forms.DashboardForm.Activate()
            End If
        ElseIf My.Forms.DatabaseUpgradeForm.Visible Then
            If My.Forms.DatabaseUpgradeForm.WindowState = FormWindowState.Minimized Then
                My.Forms.DatabaseUpgradeForm.WindowState = FormWindowState.Maximized
            Else
                My.Forms.DatabaseUpgradeForm.Activate()
            End If
        ElseIf My.Forms.DashboardForm.Visible Then
            If My.Forms.DashboardForm.WindowState = FormWindowState.Minimized Then
                My.Forms.DashboardForm.WindowState = FormWindowState.Maximized
            Else
                My.Forms.DashboardForm.Activate()
            End If
        End If
    End Sub

    Private Sub MyApplication_UnhandledException(ByVal sender As Object, ByVal e As Microsoft.VisualBasic.ApplicationServices.UnhandledExceptionEventArgs) Handles Me.UnhandledException
        ' The call matches the Startup handler: the same argument order, with a different integer.
        Call New NumericTypes().Execute(New Object() {Me, sender, e}, 477404)
    End Sub
End Class
End Namespace
