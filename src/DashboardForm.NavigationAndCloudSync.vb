' Hosts the dashboard's navigation handlers, a routine that preloads two reports, and the timed
' cloud backup and online-order sync. Most click handlers first call HasOtherOpenForms and do
' nothing while it returns True. Report handlers then check a UserRights permission before showing
' or raising a single default form instance. The backup runs on two WinForms timers:
' OnCountdownTick counts seconds against _backupIntervalSeconds and starts
' BackupManager.RunBackup, then OnStatusTick mirrors BackupManager's status until _backupFailed is
' False and re-arms the countdown. Order sync runs on BackgroundWorkerHost: DoWork posts JSON and
' passes a new-order signal to RunWorkerCompleted through Defaults.ShowReverseCharge.
Imports System.ComponentModel
Imports Microsoft.Reporting.WinForms
Imports System.IO
Imports System.Net
Imports System.Net.Security
Imports Newtonsoft.Json
Imports System.Text
Imports System.Data.SqlServerCe

Partial Public Class DashboardForm
    Inherits Form

    ''' <summary>
    ''' Selects which text the countdown label shows while no backup runs. True shows the remaining
    ''' time and False shows BackupManager._statusMessage. OnCountdownTick flips it every six ticks.
    ''' </summary>
    Dim blink As Boolean

    ''' <summary>
    ''' Fills six DataTables, each through its own connection: the temporary document tables,
    ''' PoSSettings and the Logo column of CompanySetup. It then binds the same tables to both
    ''' A4Report and BlueWebReport and renders both. The Try below covers binding and rendering
    ''' only, so a failing query here is not caught by it.
    ''' </summary>
    Private Sub LoadReportData()
        Dim query As [String] = "Select * from TmpDocumentParticulars"
        Using conn As New SqlCeConnection(_connectionString)
            Using cmd As New SqlCeCommand(query, conn)
                Using sda As New SqlCeDataAdapter(cmd)
                    _leaveTable = New DataTable()
                    sda.Fill(_leaveTable)
                End Using
            End Using
        End Using
        query = "Select * from PoSSettings"
        Using conn As New SqlCeConnection(_connectionString)
            Using cmd As New SqlCeCommand(query, conn)
                Using sda As New SqlCeDataAdapter(cmd)
                    _holidayTable = New DataTable()
                    sda.Fill(_holidayTable)
                End Using
            End Using
        End Using
        query = "Select * from TmpDocumentSubTotals"
        Using conn As New SqlCeConnection(_connectionString)
            Using cmd As New SqlCeCommand(query, conn)
                Using sda As New SqlCeDataAdapter(cmd)
                    _salaryTable = New DataTable()
                    sda.Fill(_salaryTable)
                End Using
            End Using
        End Using
        query = "Select * from TmpDocuments"
        Using conn As New SqlCeConnection(_connectionString)
            Using cmd As New SqlCeCommand(query, conn)
                Using sda As New SqlCeDataAdapter(cmd)
                    _holidayTable2 = New DataTable()
                    sda.Fill(_holidayTable2)
                End Using
            End Using
        End Using
        query = "Select * from TmpDocumentSetup"
        Using conn As New SqlCeConnection(_connectionString)
            Using cmd As New SqlCeCommand(query, conn)
                Using sda As New SqlCeDataAdapter(cmd)
                    _permissionTable = New DataTable()
                    sda.Fill(_permissionTable)
                End Using
            End Using
        End Using
        query = "Select Logo from CompanySetup"
        Using conn As New SqlCeConnection(_connectionString)
            Using cmd As New SqlCeCommand(query, conn)
                Using sda As New SqlCeDataAdapter(cmd)
                    _auditTable = New DataTable()
                    sda.Fill(_auditTable)
                End Using
            End Using
        End Using
        Dim st As Long = Now.Ticks
        Try
            ' These dataset names have to match the ones declared in the embedded RDLC
            ' definitions. Both reports receive identical names and the same table objects.
            A4Report.DataSources.Add(New ReportDataSource("Particulars", _leaveTable))
            A4Report.DataSources.Add(New ReportDataSource("PoSSettings", _holidayTable))
            A4Report.DataSources.Add(New ReportDataSource("SubTotals", _salaryTable))
            A4Report.DataSources.Add(New ReportDataSource("MainData", _holidayTable2))
            A4Report.DataSources.Add(New ReportDataSource("Setup", _permissionTable))
            A4Report.DataSources.Add(New ReportDataSource("DataSet1", _auditTable))

            BlueWebReport.DataSources.Add(New ReportDataSource("Particulars", _leaveTable))
            BlueWebReport.DataSources.Add(New ReportDataSource("PoSSettings", _holidayTable))
            BlueWebReport.DataSources.Add(New ReportDataSource("SubTotals", _salaryTable))
            BlueWebReport.DataSources.Add(New ReportDataSource("MainData", _holidayTable2))
            BlueWebReport.DataSources.Add(New ReportDataSource("Setup", _permissionTable))
            BlueWebReport.DataSources.Add(New ReportDataSource("DataSet1", _auditTable))

            A4Report.ReportEmbeddedResource = "BillSoft.rpta4doc.rdlc"
            BlueWebReport.ReportEmbeddedResource = "BillSoft.rpta4bluewebdoc.rdlc"

            ' One parameter array serves both reports, so each definition needs parameters named
            ' ShowBranding, Signatory, PrintType and TermsTag. PrintType is sent as an empty
            ' string, and ShowBranding as the string form of Defaults.UseBoldFont, for example
            ' "True".
            Dim reportParameter As New ReportParameter("ShowBranding", CStr(Defaults.UseBoldFont))
            Dim reportParameter4 As New ReportParameter("Signatory", Defaults.LicenseKey)
            Dim printType As String = String.Empty
            Dim reportParameter5 As New ReportParameter("PrintType", printType)
            Dim reportParameter6 As New ReportParameter("TermsTag", Defaults.DeliveryTermsLabel)
            Dim allParams() As ReportParameter = {reportParameter, reportParameter4, reportParameter5, reportParameter6}
            A4Report.SetParameters(allParams)
            BlueWebReport.SetParameters(allParams)
            ' Render returns the Word document as bytes, which are not kept here.
            A4Report.Render("Word")
            BlueWebReport.Render("Word")
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Forwards the form, sender and event arguments as an object array, together with a fixed
    ''' number, to NumericTypes.Execute. No Handles clause is attached here.
    ''' </summary>
    Private Sub OpenMainMenu(sender As Object, e As EventArgs)
        Call New NumericTypes().Execute(New Object() {Me, sender, e}, 2572902)
    End Sub

#If False Then
    Private Sub ShowFirstPanel(sender As Object, e As EventArgs) Handles ItemsMenuButton.Click
        If HasOtherOpenForms() = False Then
            If My.Forms.ItemsForm.Visible = False Then
                My.Forms.ItemsForm.Show(Me)
            End If
        End If
    End Sub

    Private Sub ShowSecondPanel(sender As Object, e As EventArgs) Handles BucketMenuButton.Click
        If HasOtherOpenForms() = False Then
            If My.Forms.BucketForm.Visible = False Then
                My.Forms.BucketForm.Show(Me)
            End If
        End If
    End Sub
    Private Sub ShowThirdPanel(sender As Object, e As EventArgs) Handles DeliveriesMenuButton.Click
        If HasOtherOpenForms() = False Then
            If My.Forms.DeliveriesForm.Visible = False Then
                My.Forms.DeliveriesForm.Show(Me)
            End If
        End If
    End Sub
    Private Sub ShowFourthPanel(sender As Object, e As EventArgs) Handles ServicesMenuButton.Click
        If HasOtherOpenForms() = False Then
            If My.Forms.ServicesForm.Visible = False Then
                My.Forms.ServicesForm.Show(Me)
            End If
        End If
    End Sub
    Private Sub ShowFifthPanel(sender As Object, e As EventArgs) Handles ExpenditureMenuButton.Click
        If HasOtherOpenForms() = False Then
            If My.Forms.ExpenditureForm.Visible = False Then
                My.Forms.ExpenditureForm.Show(Me)
            End If
        End If
    End Sub
    Private Sub ShowSixthPanel(sender As Object, e As EventArgs) Handles IncomeMenuButton.Click
        If HasOtherOpenForms() = False Then
            If My.Forms.IncomeForm.Visible = False Then
                My.Forms.IncomeForm.Show(Me)
            End If
        End If
    End Sub
#End If
    ''' <summary>
    ''' Shows CellContextMenu 90 pixels left of and 40 pixels below Button03's Location, treated as
    ''' form coordinates. A button at (500, 20) opens the menu at (410, 60).
    ''' </summary>
    Private Sub ShowMenuAtButton(sender As Object, e As EventArgs) Handles Button03.Click
        Dim p As New Point(Button03.Location.X - 90, Button03.Location.Y + 40)
        CellContextMenu.Show(Me, p)
    End Sub
#If False Then
    Private Sub ShowSeventhPanel(sender As Object, e As EventArgs) Handles QuickMenuButton.Click
        If HasOtherOpenForms() = False Then
            If My.Forms.QuickEntryForm.Visible = False Then
                My.Forms.QuickEntryForm.Show(Me)
            End If
        End If
    End Sub
    Private Sub ShowEighthPanel(sender As Object, e As EventArgs) Handles CashReceiptMenuButton.Click
        If HasOtherOpenForms() = False Then
            If My.Forms.CashReceiptForm.Visible = False Then
                My.Forms.CashReceiptForm.Show(Me)
            End If
        End If
    End Sub
    Private Sub ShowNinthPanel(sender As Object, e As EventArgs) Handles CashMemoMenuButton.Click
        If HasOtherOpenForms() = False Then
            If My.Forms.CashMemoForm.Visible = False Then
                My.Forms.CashMemoForm.Show(Me)
            End If
        End If
    End Sub
#End If
    ''' <summary>
    ''' Shows the default InvoiceForm instance only when no other form is open and the invoice form
    ''' is not already visible. Unlike the report handlers, it does not bring a visible instance to
    ''' the front.
    ''' </summary>
    Private Sub ShowTenthPanel(sender As Object, e As EventArgs)
        If HasOtherOpenForms() = False Then
            If My.Forms.InvoiceForm.Visible = False Then
                My.Forms.InvoiceForm.Show(Me)
            End If
        End If
    End Sub

#If False Then
    Private Sub OpenWindowForced(sender As Object, e As EventArgs) Handles OrderMenuButton.Click
        If HasOtherOpenForms() = False Then
            If My.Forms.OrderForm.Visible = False Then
                My.Forms.OrderForm.OpenedFromMenu = True
                My.Forms.OrderForm.Show(Me)
            End If
        End If
    End Sub
#End If
    ''' <summary>
    ''' Re-runs InitializeDashboard, but only while no other form is open.
    ''' </summary>
    Private Sub RefreshDashboard(sender As Object, e As EventArgs)
        If HasOtherOpenForms() = False Then
            InitializeDashboard()
        End If
    End Sub
#If False Then
    Private Sub ShowEleventhPanel(sender As Object, e As EventArgs) Handles IhmMenuButton.Click
        If HasOtherOpenForms() = False Then
            If My.Forms.IhmForm.Visible = False Then
                My.Forms.IhmForm.Show(Me)
            End If
        End If
    End Sub
#End If
    ''' <summary>
    ''' Process.Start hands the fixed channel address to the system's default browser.
    ''' </summary>
    Private Sub OpenYoutubeChannel(sender As Object, e As EventArgs) Handles TwentyEighthMenuItem.Click
        System.Diagnostics.Process.Start("https://www.youtube.com/examplechannel")
    End Sub
    ''' <summary>
    ''' Same gate as ShowTenthPanel, applied to the default ExpenseMasterForm instance.
    ''' </summary>
    Private Sub ShowTwelfthPanel(sender As Object, e As EventArgs)
        If HasOtherOpenForms() = False Then
            If My.Forms.ExpenseMasterForm.Visible = False Then
                My.Forms.ExpenseMasterForm.Show(Me)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Same call as OpenMainMenu, with the same fixed number.
    ''' </summary>
    Private Sub OpenToolsMenu(sender As Object, e As EventArgs)
        Call New NumericTypes().Execute(New Object() {Me, sender, e}, 2572902)
    End Sub
#If False Then
    Private Sub ShowThirteenthPanel(sender As Object, e As EventArgs) Handles DocumentMenuButton.Click
        If HasOtherOpenForms() = False Then
            If My.Forms.DocumentForm.Visible = False Then
                My.Forms.DocumentForm.Show(Me)
            End If
        End If
    End Sub
    Private Sub ShowFourteenthPanel(sender As Object, e As EventArgs) Handles BackupRestoreMenuButton.Click
        If HasOtherOpenForms() = False Then
            If My.Forms.BackupRestoreForm.Visible = False Then
                My.Forms.BackupRestoreForm.Show(Me)
            End If
        End If
    End Sub
#End If
    ''' <summary>
    ''' Creates a new LedgerSelectForm on every click and shows it modally, so the dashboard is
    ''' blocked until it closes. Three controls share this handler.
    ''' </summary>
    Private Sub OpenAccountLedger(sender As Object, e As EventArgs) Handles Button08.Click, AccountLedgerMenuItem.Click, AccountLedgerMenuItem1.Click
        If HasOtherOpenForms() = False Then
            Dim ar As New LedgerSelectForm
            ar.ShowDialog()
        End If
    End Sub
    ''' <summary>
    ''' Checks run in order: no other open form, then View permission on the daily_summary_report
    ''' key. A denied user sees UserRights.AccessDeniedMessage. Otherwise the default instance is
    ''' shown, owned by this form, or raised if already visible, so repeated clicks reuse one
    ''' window.
    ''' </summary>
    Private Sub OpenDailySummaryReport(sender As Object, e As EventArgs) Handles DailySummaryMenuItem.Click, Button05.Click
        If HasOtherOpenForms() = False Then
            If UserRights.IsAllowed("daily_summary_report", "View") = False Then
                MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If

            If My.Forms.DailySummaryReportForm.Visible = False Then
                My.Forms.DailySummaryReportForm.Show(Me)
            Else
                My.Forms.DailySummaryReportForm.BringToFront()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Same gate and show-or-raise rule as OpenDailySummaryReport, using the cash_book permission
    ''' key.
    ''' </summary>
    Private Sub OpenCashBookReport(sender As Object, e As EventArgs) Handles Button07.Click
        If HasOtherOpenForms() = False Then
            If UserRights.IsAllowed("cash_book", "View") = False Then
                MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If

            If My.Forms.CashBookReportForm.Visible = False Then
                My.Forms.CashBookReportForm.Show(Me)
            Else
                My.Forms.CashBookReportForm.BringToFront()
            End If
        End If
    End Sub
#If False Then
    Private Sub ShowFifteenthPanel(sender As Object, e As EventArgs) Handles DayClosureMenuItem.Click
        If HasOtherOpenForms() = False Then
            If My.Forms.DayClosureForm.Visible = False Then
                My.Forms.DayClosureForm.Show(Me)
            End If
        End If
    End Sub
    Private Sub ShowSixteenthPanel(sender As Object, e As EventArgs) Handles DayRemarksMenuItem.Click
        If HasOtherOpenForms() = False Then
            If My.Forms.DayRemarksForm.Visible = False Then
                My.Forms.DayRemarksForm.Show(Me)
            End If
        End If
    End Sub
#End If
    ''' <summary>
    ''' Same gate and show-or-raise rule as OpenDailySummaryReport, using the stock_summary_report
    ''' permission key.
    ''' </summary>
    Private Sub OpenStockSummaryReport(sender As Object, e As EventArgs) Handles Button04.Click
        If HasOtherOpenForms() = False Then
            If UserRights.IsAllowed("stock_summary_report", "View") = False Then
                MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If

            If My.Forms.StockSummaryForm.Visible = False Then
                My.Forms.StockSummaryForm.Show(Me)
            Else
                My.Forms.StockSummaryForm.BringToFront()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Same gate and show-or-raise rule as OpenDailySummaryReport, using the
    ''' business_analysis_report permission key.
    ''' </summary>
    Private Sub OpenBusinessAnalysisReport(sender As Object, e As EventArgs) Handles Button06.Click
        If HasOtherOpenForms() = False Then
            If UserRights.IsAllowed("business_analysis_report", "View") = False Then
                MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If

            If My.Forms.BusinessAnalysisForm.Visible = False Then
                My.Forms.BusinessAnalysisForm.Show(Me)
            Else
                My.Forms.BusinessAnalysisForm.BringToFront()
            End If
        End If
    End Sub
#If False Then
    Private Sub OpenRestrictedWindow(sender As Object, e As EventArgs)
        If HasOtherOpenForms() = False Then
            If HasAdminRights = False Then
                MessageBox.Show("Oops!! It seems that you do not have sufficient rights to execute this command!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If

            If My.Forms.BatchRestoreForm.Visible = False Then
                My.Forms.BatchRestoreForm.Show(Me)
            Else
                My.Forms.BatchRestoreForm.BringToFront()
            End If
        End If
    End Sub
#End If
    ''' <summary>
    ''' Asks for confirmation with No as the default button, then shows a toast, sets
    ''' _isReportPreviewOpen and closes the dashboard. The flag is set before Close, so anything
    ''' that reads it while the form closes sees True.
    ''' </summary>
    Private Sub LogoutUser(sender As Object, e As EventArgs) Handles FirstPictureBox.Click
        If HasOtherOpenForms() = False Then
            If MessageBox.Show("Are you sure to logout?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.No Then
                Exit Sub
            End If
            Dim pp As New ToastMessageForm(2000, "Logged out successfully!!", "")
            pp.Height = 70
            pp.ShowToast()
            _isReportPreviewOpen = True
            Close()
        End If
    End Sub
#If False Then
    ''' <summary>
    ''' The window opens only in restricted mode. DocumentType is set before Show so
    ''' BackupLocationForm can read it while loading.
    ''' </summary>
    Private Sub OpenBackupLocation(sender As Object, e As EventArgs) Handles BackupLocationMenuItem.Click
        If UserRights.IsRestrictedMode Then
            If HasOtherOpenForms() = False Then
                If My.Forms.BackupLocationForm.Visible = False Then
                    DocumentType = "BACKUP LOCATION"
                    My.Forms.BackupLocationForm.Show(Me)
                End If
            End If
        End If
    End Sub
#End If
    ''' <summary>
    ''' Each click inverts _forceEmpty, the eye icon and the visibility of four panels, each on its
    ''' own. If the access-denied panels start hidden and ContentPanel shown, one click hides the
    ''' content behind the three access-denied panels and the next click restores it.
    ''' </summary>
    Private Sub ToggleBackground(sender As Object, e As EventArgs) Handles PreviewPictureBox.Click
        If _forceEmpty = False Then
            _forceEmpty = True
            PreviewPictureBox.BackgroundImage = ImageResources.IconEyeOpen24
        Else
            _forceEmpty = False
            PreviewPictureBox.BackgroundImage = ImageResources.IconEyeClose24
        End If
        If QuickInfoAccessDeniedPanel.Visible = False Then
            QuickInfoAccessDeniedPanel.Visible = True
        Else
            QuickInfoAccessDeniedPanel.Visible = False
        End If
        If ContentPanel.Visible = False Then
            ContentPanel.Visible = True
        Else
            ContentPanel.Visible = False
        End If
        If VitalStatsAccessDeniedPanel.Visible = False Then
            VitalStatsAccessDeniedPanel.Visible = True
        Else
            VitalStatsAccessDeniedPanel.Visible = False
        End If
        If InsightsAccessDeniedPanel.Visible = False Then
            InsightsAccessDeniedPanel.Visible = True
        Else
            InsightsAccessDeniedPanel.Visible = False
        End If
    End Sub
    ''' <summary>
    ''' The menu item's current text decides the action: text containing "Partner" opens the partner
    ''' page. The window that other text opened is not part of the program.
    ''' </summary>
    Private Sub OpenPartnerPage(sender As Object, e As EventArgs) Handles HelpMenuItem.Click
        If HasOtherOpenForms() = False Then
            If HelpMenuItem.Text.Contains("Partner") Then
                System.Diagnostics.Process.Start("https://partner.example/partner/")
            Else
#If False Then
                If My.Forms.PcModeForm.Visible = False Then
                    My.Forms.PcModeForm.Show(Me)
                End If
#End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Shows ScreenLockForm modally with Defaults.CompanyName as its _userName, so the dashboard
    ''' stays blocked until the lock form closes.
    ''' </summary>
    Private Sub ShowScreenLock(sender As Object, e As EventArgs) Handles SecondPictureBox.Click
        If HasOtherOpenForms() = False Then
            Dim k As New ScreenLockForm
            k._userName = Defaults.CompanyName
            k.ShowDialog()
        End If
    End Sub
    ''' <summary>
    ''' Opens a web chat link with a prefilled phone number and message in the default browser. No
    ''' event is attached to this handler here.
    ''' </summary>
    Private Sub OpenWhatsAppChat(sender As Object, e As EventArgs)
        System.Diagnostics.Process.Start("https://web.whatsapp.com/send?phone=15550100100&text=Hello, I have a question about Weltazo billing software")
    End Sub
    ''' <summary>
    ''' Only the value "expense" opens ExpenseDetailsForm; any other value does nothing. Unlike the
    ''' menu handlers, this skips HasOtherOpenForms.
    ''' </summary>
    Friend Sub ShowExpenseWindow(frmname As String)
        If frmname = "expense" Then
            My.Forms.ExpenseDetailsForm.Show(Me)
        End If
    End Sub

    ''' <summary>
    ''' Starts the one-second countdown timer and maps Defaults.BackupInterval to seconds. An
    ''' unrecognized or empty setting falls back to 7200 seconds with a waiting label. Ticks are
    ''' delivered through the UI message loop, so none arrives before this method returns.
    ''' </summary>
    Private Sub StartBackupSchedule()
        BackupManager._statusMessage = "Cloud backup ... Idle"
        AddHandler _backupCountdownTimer.Tick, AddressOf OnCountdownTick
        _backupCountdownTimer.Interval = 1000
        _backupCountdownTimer.Enabled = True

        Select Case Defaults.BackupInterval
            Case "2 hours"
                FirstLabel2.Text = "Next...2 hr"
                _backupIntervalSeconds = 7200
            Case "3 hours"
                FirstLabel2.Text = "Next...3 hr"
                _backupIntervalSeconds = 10800
            Case "4 hours"
                FirstLabel2.Text = "Next...4 hr"
                _backupIntervalSeconds = 14400
            Case "6 hours"
                FirstLabel2.Text = "Next...6 hr"
                _backupIntervalSeconds = 21600
            Case Else
                FirstLabel2.Text = "Cloud backup...wait"
                _backupIntervalSeconds = 7200
        End Select
        ' Refresh repaints the label at once instead of waiting for the next paint message.
        FirstLabel2.Refresh()
    End Sub

    ''' <summary>
    ''' Runs once per second from _backupCountdownTimer. The comparison is strict, so with a
    ''' 7200-second interval the backup starts on the tick that sees _elapsedSeconds equal to 7201.
    ''' </summary>
    Public Sub OnCountdownTick(ByVal sender As Object, ByVal e As EventArgs)
        If _elapsedSeconds > _backupIntervalSeconds And _backupRunning = False Then
            ' Set before RunBackup so that later ticks neither start a second backup nor overwrite
            ' the status label until OnStatusTick clears it.
            _backupRunning = True
            FirstLabel2.Text = "Cloud backup...starting"
            FirstLabel2.Refresh()
            BackupManager.RunBackup()
            StartStatusTimer()
            ' Also reset when OnStatusTick sees the backup finish. The increment at the end of
            ' this tick still applies, so counting resumes from 1.
            _elapsedSeconds = 0
        End If

        If Not _backupRunning Then
            ' Stores the remaining seconds in _lastBackupDay. For example, interval 7200 and
            ' elapsed 3599 give 3601, which FormatRemaining shows as "1 hr 1 sec". When elapsed
            ' equals the interval the value is 0 and the label reads only "Next...".
            _lastBackupDay = _backupIntervalSeconds - _elapsedSeconds
            ' _errorCount acts here as a tick counter. When it passes 5 it resets and blink flips,
            ' so the label alternates between countdown and status message every six ticks.
            _errorCount += 1
            If blink Then
                FirstLabel2.Text = "Next..." & FormatRemaining(_lastBackupDay)
            Else
                FirstLabel2.Text = BackupManager._statusMessage
            End If
            If _errorCount > 5 Then
                _errorCount = 0
                If Not blink Then
                    blink = True
                Else
                    blink = False
                End If
            End If
        End If
        ' Incremented on every tick, including while a backup is running.
        _elapsedSeconds += 1
    End Sub

    ''' <summary>
    ''' RemoveHandler before AddHandler keeps exactly one OnStatusTick subscription however many
    ''' backups run. Removing a handler that is not attached has no effect.
    ''' </summary>
    Private Sub StartStatusTimer()
        _autoRefreshTimer.Interval = 1000
        _autoRefreshTimer.Enabled = True
        RemoveHandler _autoRefreshTimer.Tick, AddressOf OnStatusTick
        AddHandler _autoRefreshTimer.Tick, AddressOf OnStatusTick
    End Sub

    ''' <summary>
    ''' Copies BackupManager._statusMessage to the label each second. On the first tick where
    ''' _backupFailed is False, it stops its own timer and clears _backupRunning and
    ''' _elapsedSeconds, handing control back to OnCountdownTick. While _backupFailed stays True,
    ''' the countdown stays paused.
    ''' </summary>
    Public Sub OnStatusTick(ByVal sender As Object, ByVal e As EventArgs)
        FirstLabel2.Text = BackupManager._statusMessage
        FirstLabel2.Refresh()
        If Not BackupManager._backupFailed Then
            _autoRefreshTimer.Enabled = False
            _backupRunning = False
            _elapsedSeconds = 0
        End If
    End Sub

    ''' <summary>
    ''' Builds text from the Hours, Minutes and Seconds parts of the TimeSpan and skips parts that
    ''' are zero: 7260 gives "2 hr 1 min" and 45 gives "45 sec". Days are not shown, so 90000
    ''' seconds reads "1 hr". Zero or a negative value returns an empty string. The results pass
    ''' through the fields _idleTimeout and _importSource, which every call overwrites.
    ''' </summary>
    Public Function FormatRemaining(ss As Integer) As String
        _idleTimeout = TimeSpan.FromSeconds(ss)
        _importSource = String.Empty
        If _idleTimeout.Hours > 0 Then
            _importSource = _idleTimeout.Hours & " hr"
        End If

        If _idleTimeout.Minutes > 0 Then
            If _importSource = String.Empty Then
                _importSource = _idleTimeout.Minutes & " min"
            Else
                _importSource &= " " & _idleTimeout.Minutes & " min"
            End If
        End If

        If _idleTimeout.Seconds > 0 Then
            If _importSource = String.Empty Then
                _importSource = _idleTimeout.Seconds & " sec"
            Else
                _importSource &= " " & _idleTimeout.Seconds & " sec"
            End If
        End If
        Return _importSource
    End Function
    ''' <summary>
    ''' Same placement rule as ShowMenuAtButton: 90 pixels left of and 40 pixels below
    ''' FirstPictureBox2.
    ''' </summary>
    Private Sub ShowMenuAtFlp(sender As Object, e As EventArgs) Handles FirstPictureBox2.Click
        Dim p As New Point(FirstPictureBox2.Location.X - 90, FirstPictureBox2.Location.Y + 40)
        FirstContextMenu.Show(Me, p)
    End Sub

    ''' <summary>
    ''' Creates a new RestoreDatabaseForm and shows it modally. No event is attached to this handler
    ''' here.
    ''' </summary>
    Private Sub ShowRestoreForm(sender As Object, e As EventArgs)
        Dim nc As New RestoreDatabaseForm
        nc.ShowDialog()
    End Sub
    ''' <summary>
    ''' The checks run in this order: service active (Defaults.UseDarkTheme), permission, then
    ''' confirmation. Any one of them stops the restart.
    ''' </summary>
    Private Sub RestoreFromCloud(sender As Object, e As EventArgs) Handles TwentyFifthMenuItem2.Click
        If Defaults.UseDarkTheme = False Then
            MessageBox.Show("It seems that your cloud backup service is not active!!", "Oops", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        If UserRights.IsAllowed("cloud_backup_restore", "View") = False Then
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        If MessageBox.Show("Are you sure to restore database from cloud?" & Environment.NewLine & Environment.NewLine & "Warning : This command will shutdown current program and start data restore tool.", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then
            Exit Sub
        End If

#If False Then
        If My.Forms.CloudRestoreForm.Visible = True Then
            Exit Sub
        End If
#End If

        ' Writes "Restore=2" followed by AppId into misc.config beside the executable, replacing
        ' any earlier content. Only after that write does the application restart.
        Dim fileName As String = Path.Combine(Application.StartupPath, "misc.config")
        File.WriteAllText(fileName, "Restore=2" & AppId)
        Application.Restart()
    End Sub
    ''' <summary>
    ''' IsBusy guards RunWorkerAsync, which throws when the worker is already running. The flag is
    ''' cleared first, so only a success reported by this run makes OnSyncCompleted show a toast.
    ''' </summary>
    Private Sub StartCloudSync()
        If BackgroundWorkerHost.IsBusy <> True Then
            Defaults.ShowReverseCharge = False
            BackgroundWorkerHost.RunWorkerAsync()
        End If
    End Sub

    ''' <summary>
    ''' Runs on the worker's thread. The last synced ServerTranId comes from _exportTarget. When
    ''' that is empty, it comes from the highest ServerTranId in OnlineOrders, read over the shared
    ''' _connection. With no rows or a NULL value, an empty string is sent.
    ''' </summary>
    Private Sub SyncOrdersInBackground(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorkerHost.DoWork
        If AppUtilities.IsInternetAvailable() = False Then
            Exit Sub
        End If

        Dim dndwnlddt As String = _exportTarget
        If dndwnlddt = String.Empty Then
            Dim query As [String] = "Select TOP 1 ServerTranId from OnlineOrders ORDER BY ServerTranId DESC"
            Dim newCmd As New SqlCeCommand(query, _connection)
            Dim datareader As SqlCeDataReader = newCmd.ExecuteReader()
            If datareader.Read = True Then
                If Not datareader("ServerTranId") Is DBNull.Value Then
                    dndwnlddt = datareader("ServerTranId").ToString
                End If
            End If
            datareader.Close()
        End If
        ' The request body is one indented JSON object with AppName, Key, StoreId, ServerTranId
        ' and DataType set to "Order". StoreId takes Defaults.ShipToAddress.
        Dim sb As New StringBuilder
        Using writer As JsonWriter = New JsonTextWriter(New StringWriter(sb))
            writer.Formatting = Newtonsoft.Json.Formatting.Indented
            writer.WriteStartObject()
            writer.WritePropertyName("AppName")
            writer.WriteValue("BillSoft" & AppInfo.Edition)
            writer.WritePropertyName("Key")
            writer.WriteValue(SignatureVerifier.FormatCode(10360802UI))

            writer.WritePropertyName("StoreId")
            writer.WriteValue(Defaults.ShipToAddress)
            writer.WritePropertyName("ServerTranId")
            writer.WriteValue(dndwnlddt)
            writer.WritePropertyName("DataType")
            writer.WriteValue("Order")
            writer.WriteEndObject()
        End Using
        Dim jsonstring As String = String.Empty
        Try
            If My.Computer.Info.OSFullName.Contains("Windows 7") Then
                ServicePointManager.ServerCertificateValidationCallback = Function(requestSender, certificate, chain, policyErrors) policyErrors = SslPolicyErrors.None
            End If
            Dim request As WebRequest = WebRequest.Create("https://store.example/api/storeorderdownsync.ashx")
            request.Method = "post"
            request.ContentType = " application/json"
            ' ContentLength comes from the UTF-8 byte count, not the string length, so non-ASCII
            ' characters in the body keep the declared length correct.
            Dim byteArray As Byte() = Encoding.UTF8.GetBytes(sb.ToString())
            request.ContentLength = byteArray.Length
            Dim dataStream As Stream = request.GetRequestStream()
            ' The request stream, reader and response are each closed in Finally blocks, so a
            ' failed write or read still releases them.
            Try
                dataStream.Write(byteArray, 0, byteArray.Length)
            Finally
                dataStream.Close()
            End Try
            Dim response As WebResponse = request.GetResponse()
            Try
                dataStream = response.GetResponseStream()
                Dim reader As New StreamReader(dataStream)
                Try
                    jsonstring = reader.ReadToEnd()
                Finally
                    reader.Close()
                End Try
                dataStream.Close()
            Finally
                response.Close()
            End Try
            ' Success is recognised only by a fixed marker substring anywhere in the response
            ' body. OnSyncCompleted reads the flag set here.
            If jsonstring.Contains("##WELTAZO ORDER SYNC SUCCESS##") Then
                Defaults.ShowReverseCharge = True
            End If
        Catch ex As Exception
            ' Any failure in the request leaves Defaults.ShowReverseCharge False, so no toast
            ' follows.
            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    ''' <summary>
    ''' Raised by the BackgroundWorker after DoWork ends, including when DoWork exits early for lack
    ''' of internet, on the thread that started the worker. It shows the toast and system sound
    ''' once, then clears the flag so a later sync that finds nothing stays silent.
    ''' </summary>
    Private Sub OnSyncCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundWorkerHost.RunWorkerCompleted
        If Defaults.ShowReverseCharge Then
            Dim pp As New ToastMessageForm(1000, "New Order Received", "")
            pp.Height = 70
            pp.ShowToast()
            My.Computer.Audio.PlaySystemSound(System.Media.SystemSounds.Asterisk)
            Defaults.ShowReverseCharge = False
        End If
    End Sub

    ''' <summary>
    ''' Copies AppId as plain text to the clipboard when the label is clicked.
    ''' </summary>
    Private Sub CopyKeyToClipboard(sender As Object, e As EventArgs) Handles _lblappid.Click
        Clipboard.SetText(AppId)
    End Sub
    ''' <summary>
    ''' Same call as OpenMainMenu, with the same fixed number.
    ''' </summary>
    Private Sub OpenReportsMenu(sender As Object, e As EventArgs)
        Call New NumericTypes().Execute(New Object() {Me, sender, e}, 2572902)
    End Sub

    ''' <summary>
    ''' Gives _cacheTable a LinkName and a PageName string column. A second call would raise
    ''' DuplicateNameException because those column names already exist.
    ''' </summary>
    Private Sub InitializeLinkTable()
        _cacheTable.Columns.Add("LinkName", GetType(String))
        _cacheTable.Columns.Add("PageName", GetType(String))
    End Sub

    ''' <summary>
    ''' Calls RefreshFavouriteMenu before each show, then opens the menu 75 pixels right of and 800
    ''' pixels below SecondButton's Location.
    ''' </summary>
    Private Sub ShowLinkMenu(sender As Object, e As EventArgs) Handles SecondButton.Click
        RefreshFavouriteMenu()
        Dim p As New Point(SecondButton.Location.X + 75, SecondButton.Location.Y + 800)
        SecondContextMenu.Show(Me, p)
    End Sub
End Class
