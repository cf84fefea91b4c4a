' Shows the user's license details in two grids that each bind to a two-column Type/Value table
' held as a field. The Modules grid gets a fixed Lite-edition list. The Validity tab waits a few
' timer ticks, then runs ValidityWorker in the background. When the worker completes, validityJson
' is turned into rows, unless closeRequested or errorMessage was set first. Form load, license
' loading, the update-license click and the worker's work are all handed to NumericTypes.Execute
' with the form, the event arguments and an integer.
Imports System.ComponentModel
Imports System.Data.SqlServerCe
Imports Newtonsoft.Json
Imports System.Text
Public Class LicenseDetailsForm
    ''' <summary>
    ''' Read when the form is constructed, and the connection is created from it right away; nothing
    ''' here opens it.
    ''' </summary>
    Dim connectionString As String = BillingData.GetRemoteSetting()
    Dim connection As New SqlCeConnection(connectionString)
    Dim modulesTable As New DataTable
    Dim validityTable As New DataTable
    Dim licenseData As Byte()
    Dim responseBuilder As New StringBuilder
    Dim closeRequested As Boolean = False
    ''' <summary>
    ''' Captured once when the form is constructed, so a later change to the dashboard's
    ''' LicenseUserId is not seen here; StatusLink_Click reads the dashboard value directly instead.
    ''' </summary>
    Dim licenseKey As String = My.Forms.DashboardForm.LicenseUserId
    Dim requestType As String = "3"
    Dim requestData As String = String.Empty
    Dim statusText As String = String.Empty
    ''' <summary>
    ''' While this stays empty, each entry to the Validity tab with the worker idle starts another
    ''' fetch.
    ''' </summary>
    Dim validityJson As String = String.Empty
    Dim errorMessage As String = String.Empty
    ''' <summary>
    ''' Counts ValidityTimer ticks since the Validity tab was last entered.
    ''' </summary>
    Dim tickCount As Integer = 0
    Private Sub LicenseDetailsForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Dim tmp As New NumericTypes()
        tmp.Execute(New Object() {Me, sender, e}, 1321969)
    End Sub
    ''' <summary>
    ''' The columns must exist before ShowLitePlan or the completion handler add two-value rows;
    ''' calling this again on the same tables throws because the column names would repeat.
    ''' </summary>
    Private Sub InitTables()

        modulesTable.Columns.Add("Type", GetType(System.String))
        modulesTable.Columns.Add("Value", GetType(System.String))


        validityTable.Columns.Add("Type", GetType(System.String))
        validityTable.Columns.Add("Value", GetType(System.String))
    End Sub
    Private Sub LoadLicense()
        Dim tmp As New NumericTypes()
        tmp.Execute(New Object() {Me}, 849836)
    End Sub
    ''' <summary>
    ''' Rows are appended without clearing first, so a second call would list each module twice.
    ''' </summary>
    Private Sub ShowLitePlan()
        'free plan show first always
        LicenseTypeLabel.Text = "Lite"
        MessageLabel.Text = "You are using free lite version of this application!!"

        modulesTable.Rows.Add("License Type", "Free Lite Edition")
        modulesTable.Rows.Add("Manage Multiple Companies", "NO")
        modulesTable.Rows.Add("Product/Manufacturing Module Available", "NO")
        modulesTable.Rows.Add("ESSL Biometric Support Available", "NO")
        modulesTable.Rows.Add("TCS Module Available", "NO")
        modulesTable.Rows.Add("Discount Schemes Module Available", "NO")
        modulesTable.Rows.Add("Reward Program Module Available", "NO")
        modulesTable.Rows.Add("Integrated Online Store Available", "NO")

        ModulesGrid.RowTemplate.Height = 35
        ' Binding raises DataBindingComplete, which clears the grid's default selection.
        ModulesGrid.DataSource = modulesTable

    End Sub

    Private Sub ModulesGrid_DataBindingComplete(sender As Object, e As DataGridViewBindingCompleteEventArgs) Handles ModulesGrid.DataBindingComplete
        ModulesGrid.ClearSelection()
    End Sub
    Private Sub LicenseDetailsForm_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Escape returns focus to the dashboard before closing, and marks the key handled so it
        ' goes no further.
        If e.KeyCode = Keys.Escape Then
            My.Forms.DashboardForm.Focus()
            Me.Close()
            e.Handled = True
        End If
    End Sub

    Private Sub StatusLink_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StatusLink.Click
        System.Diagnostics.Process.Start("https://www.vendor-portal.example/app/licstatus/" + My.Forms.DashboardForm.LicenseUserId)
    End Sub

    Private Sub TermsLink_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TermsLink.Click
        System.Diagnostics.Process.Start("https://www.vendor-portal.example/app/licterms/")
    End Sub
    Private Sub UpdateLicensePictureBox_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UpdateLicensePictureBox.Click
        Dim tmp As New NumericTypes()
        tmp.Execute(New Object() {Me, sender, e}, 941108)
    End Sub

    Private Sub ValidityTab_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ValidityTab.Enter
        ' Entering the tab hides the grid behind the loading image and arms the timer, rather than
        ' fetching at once.
        If validityJson = String.Empty AndAlso Not ValidityWorker.IsBusy Then
            ValidityTimer.Enabled = True
            ValidityGrid.Visible = False
            LoadingImagePictureBox.Visible = True
            tickCount = 0 'Reset Count
        End If
    End Sub
    Private Sub ValidityTimer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ValidityTimer.Tick
        ' The worker starts on the fifth tick: ticks that see counts 0 through 3 only increment,
        ' and the tick that sees 4 runs the worker and turns the timer off.
        If tickCount > 3 Then
            ValidityWorker.RunWorkerAsync()
            ValidityTimer.Enabled = False
        End If
        tickCount += 1
    End Sub

    Private Sub ValidityWorker_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles ValidityWorker.DoWork
        Dim tmp As New NumericTypes()
        tmp.Execute(New Object() {Me, sender, e}, 1384328)

    End Sub
    Private Sub ValidityWorker_RunWorkerCompleted(ByVal sender As System.Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles ValidityWorker.RunWorkerCompleted
        ' A close requested while the worker was busy is carried out here, and no results are
        ' shown.
        If closeRequested = True Then
            Me.Close()
            closeRequested = False 'reset
            Exit Sub
        End If
        If errorMessage <> String.Empty Then
            MessageBox.Show(errorMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Me.Close()
            Exit Sub
        End If
        ' Each returned row must carry the PlanType, PlanExpiry, DataSyncDueDate and
        ' AMCPackDueDate columns, because reading a missing column throws.
        Dim dtstatus As DataTable = JsonConvert.DeserializeObject(Of DataTable)(validityJson)


        ' Cleared first so that a repeated fetch replaces rows instead of adding to them.
        validityTable.Clear()

        If dtstatus.Rows.Count > 0 Then
            For Each row As DataRow In dtstatus.Rows
                Dim bacEndDate As Date
                If row("PlanType") IsNot DBNull.Value Then
                    ' Only YEARLY plans show an expiry; a YEARLY row with no PlanExpiry adds no
                    ' Application License row at all.
                    If row("PlanType") = "YEARLY" Then
                        If row("PlanExpiry") IsNot DBNull.Value Then
                            bacEndDate = CDate(row("PlanExpiry").ToString())
                            ' Days counts whole days from today's midnight. An expiry ten days
                            ' ahead shows "Valid till … (10 day(s) left)", while an expiry dated
                            ' today gives 0 and shows as expired.
                            Dim diffddate As TimeSpan = bacEndDate - Now.Date
                            If diffddate.Days > 0 Then
                                validityTable.Rows.Add("Application License", "Valid till " & Format(bacEndDate, "dd-MMM-yyyy") & " (" & CStr(diffddate.Days) & " day(s) left)")
                            Else
                                validityTable.Rows.Add("Application License", "Expired On " & Format(bacEndDate, "dd-MMM-yyyy"))

                            End If
                        End If

                    Else
                        validityTable.Rows.Add("Application License", "Perpetual License")

                    End If
                Else
                    validityTable.Rows.Add("Application License", "Perpetual License")
                End If
                'CloudBackupSubscription
                If row("DataSyncDueDate") IsNot DBNull.Value Then
                    bacEndDate = CDate(row("DataSyncDueDate").ToString())
                    Dim diffddate As TimeSpan = bacEndDate - Now.Date
                    If diffddate.Days > 0 Then
                        validityTable.Rows.Add("Cloud Backup Subscription", "Valid till " & Format(bacEndDate, "dd-MMM-yyyy") & " (" & CStr(diffddate.Days) & " day(s) left)")
                    Else
                        validityTable.Rows.Add("Cloud Backup Subscription", "Expired On " & Format(bacEndDate, "dd-MMM-yyyy"))

                    End If

                Else
                    validityTable.Rows.Add("Cloud Backup Subscription", "Not Subscribed")
                End If

                'AMC
                If row("AMCPackDueDate") IsNot DBNull.Value Then
                    bacEndDate = CDate(row("AMCPackDueDate").ToString())
                    Dim diffddate As TimeSpan = bacEndDate - Now.Date
                    If diffddate.Days > 0 Then
                        validityTable.Rows.Add("AMC Pack", "Valid till " & Format(bacEndDate, "dd-MMM-yyyy") & " (" & CStr(diffddate.Days) & " day(s) left)")
                    Else
                        validityTable.Rows.Add("AMC Pack", "Expired On " & Format(bacEndDate, "dd-MMM-yyyy"))

                    End If
                Else
                    ' A missing AMC date reads as Active, unlike a missing backup date, which
                    ' reads as Not Subscribed.
                    validityTable.Rows.Add("AMC Pack", "Active")
                End If
            Next
        Else 'Zero
            ' An empty result still fills the grid, with a single error row.
            validityTable.Rows.Add("Application License", "error")

        End If

        ValidityGrid.RowTemplate.Height = 35
        ValidityGrid.DataSource = validityTable
        ' Cleared again after binding so that no row shows as selected when the grid replaces the
        ' loading image.
        ValidityGrid.ClearSelection()
        ValidityGrid.Visible = True
        LoadingImagePictureBox.Visible = False
    End Sub

End Class
