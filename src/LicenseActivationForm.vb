' Drives a licence activation wizard that shows one panel at a time (email, confirmation code,
' preferences, success, server) and leaves the background work to workers that timers start. Each
' wait timer counts its own ticks and starts its worker only after a few, then switches itself
' off. Once a company setup exists or the user saves preferences, the success panel runs a
' countdown that restarts the application. Saving preferences writes the print layout and the
' interface type to the local SQL CE store inside one transaction. Closing the form by hand ends
' the whole application unless a restart or the suppress flag says otherwise.
Imports System.Data.SqlServerCe
Imports System.Net
Imports Newtonsoft.Json.Linq
Imports System.Text

Public Class LicenseActivationForm

    ''' <summary>
    ''' The connection string is read once, when the form is built, and the single connection object
    ''' is opened and closed again on each preferences save.
    ''' </summary>
    Private SQL_CONNECION_STRING As String = BillingData.GetRemoteSetting()
    Private objSQLConnection As New SqlCeConnection(SQL_CONNECION_STRING)
    Dim productvalue As String = String.Empty
    Dim code As String = String.Empty
    Dim licensee As String = String.Empty
    Dim key As String = String.Empty
    Friend _serverResponse As String = String.Empty
    Friend _serverMessage As String = String.Empty
    Dim datepassed As Boolean = False
    ''' <summary>
    ''' Shared tick counter for SendOtpTimer, VerifyTimer and GenerateTimer. None of their handlers
    ''' resets it, so a timer that runs later starts from whatever count an earlier one left.
    ''' </summary>
    Dim cnttimer As Integer = 0
    ''' <summary>
    ''' Tick counter for ActivationTimer only; initiateiprequest sets it back to zero before each
    ''' activation attempt.
    ''' </summary>
    Dim cnttimernew As Integer = 0
    Dim sblicense As New StringBuilder
    Dim jsonobj As JObject
    Dim hostname As String = String.Empty
    Dim customerid As Boolean = False
    Private successreturn As Boolean = False
    Dim licenseResponse As Byte()
    Dim license As String = String.Empty
    Dim licensekey As String = String.Empty
    Dim firstname As String = String.Empty
    Dim lastname As String = String.Empty
    Dim licensetype As String = String.Empty
    ''' <summary>
    ''' Set just before a restart so that FormClosing does not call Application.Exit and
    ''' Application.Restart can run.
    ''' </summary>
    Private wasforfullversion As Boolean = False
    ''' <summary>
    ''' When True, FormClosing never ends the application, whatever the close reason.
    ''' </summary>
    Friend _suppressExit As Boolean = False
    ''' <summary>
    ''' Seconds shown by RestartTimer; it is set to 10, or 20 when datepassed, just before the timer
    ''' is enabled.
    ''' </summary>
    Private countdown As Integer = 10

#Region "Form Load"
    Private Sub LicenseActivationForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        loadpanel()
    End Sub
#End Region

#Region "Load User Controls"
    ''' <summary>
    ''' Hides every other panel and fills the form with the email panel, so the wizard always opens
    ''' on the email step.
    ''' </summary>
    Private Sub loadpanel()
        OtpPanel.Visible = False
        BusinessPanel.Visible = False
        PreferencesPanel.Visible = False
        SuccessPanel.Visible = False
        ServerPanel.Visible = False
        EmailPanel.Dock = DockStyle.Fill
        EmailPanel.Visible = True
    End Sub

#End Region

#Region "Verify Email"
    Private Sub SendOtpTimer_Tick(sender As Object, e As EventArgs) Handles SendOtpTimer.Tick
        ' The worker starts on the fifth tick: ticks seen with counts 0 through 3 only add to the
        ' counter, and the tick that sees 4 starts the worker and disables the timer.
        If cnttimer > 3 Then
            SendOtpWorker.RunWorkerAsync()
            SendOtpTimer.Enabled = False
        End If
        cnttimer += 1
    End Sub

    Private Sub ResendLinkLabel_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles ResendLinkLabel.LinkClicked
        OtpPanel.Visible = False
        EmailPanel.Dock = DockStyle.Fill
        EmailPanel.Visible = True
        EmailTextBox.Focus()
    End Sub

#End Region

#Region "Verify Confirmation Code"
    Private Sub VerifyTimer_Tick(sender As Object, e As EventArgs) Handles VerifyTimer.Tick
        If cnttimer > 3 Then
            VerifyWorker.RunWorkerAsync()
            VerifyTimer.Enabled = False
        End If
        cnttimer += 1
    End Sub

    ''' <summary>
    ''' After verification, opens the preferences step when no company setup exists. Otherwise it
    ''' goes straight to the success panel and starts the restart countdown, using the same
    ''' countdown rules as SavePreferenceButton_Click.
    ''' </summary>
    Private Sub loadnextstep()
        SuccessPanel.Visible = False
        BusinessPanel.Visible = False
        EmailPanel.Visible = False
        OtpPanel.Visible = False
        PreferencesPanel.Visible = False

        If Not BillingData.HasCompanySetup() Then
            PreferencesPanel.Dock = DockStyle.Fill
            PreferencesPanel.Visible = True
        Else
            If datepassed = True Then
                countdown = 20
                DefaultCredentialsPanel.Visible = True
            Else
                countdown = 10
                DefaultCredentialsPanel.Visible = False
            End If

            PreferencesPanel.Visible = False
            SuccessPanel.Dock = DockStyle.Fill
            SuccessPanel.Visible = True
            RestartTimer.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Point of sale and restaurant offer only thermal roll widths. Index 0 preselects 72mm, so a
    ''' print size is always chosen when one of these buttons is checked.
    ''' </summary>
    Private Sub PosRadioButton_CheckedChanged(sender As Object, e As EventArgs) Handles PosRadioButton.CheckedChanged
        If PosRadioButton.Checked Then
            PrintSizeComboBox.Items.Clear()
            PrintSizeComboBox.Items.Add("72mm")
            PrintSizeComboBox.Items.Add("58mm")
            PrintSizeComboBox.SelectedIndex = 0
        End If
    End Sub

    Private Sub RestaurantRadioButton_CheckedChanged(sender As Object, e As EventArgs) Handles RestaurantRadioButton.CheckedChanged
        If RestaurantRadioButton.Checked Then
            PrintSizeComboBox.Items.Clear()
            PrintSizeComboBox.Items.Add("72mm")
            PrintSizeComboBox.Items.Add("58mm")
            PrintSizeComboBox.SelectedIndex = 0
        End If
    End Sub

    ''' <summary>
    ''' The form-based layout also offers page sizes, with A4 preselected. The item strings must
    ''' match the Case labels in SavePreferenceButton_Click, or the save falls back to A4 Trend 4.
    ''' </summary>
    Private Sub FormBasedRadioButton_CheckedChanged(sender As Object, e As EventArgs) Handles FormBasedRadioButton.CheckedChanged
        If FormBasedRadioButton.Checked Then
            PrintSizeComboBox.Items.Clear()
            PrintSizeComboBox.Items.Add("A4")
            PrintSizeComboBox.Items.Add("A5")
            PrintSizeComboBox.Items.Add("72mm")
            PrintSizeComboBox.Items.Add("58mm")
            PrintSizeComboBox.SelectedIndex = 0
        End If
    End Sub

    Private Sub SavePreferenceButton_Click(sender As Object, e As EventArgs) Handles SavePreferenceButton.Click
        ' Starts at "General". The radio checks run in order, so if several were checked the last
        ' match (Restaurant) would win.
        Dim [interface] As String = "General"
        If PosRadioButton.Checked Then
            [interface] = "Point of Sale"
        End If
        If FormBasedRadioButton.Checked Then
            [interface] = "General"
        End If
        If RestaurantRadioButton.Checked Then
            [interface] = "Restaurant"
        End If

        Dim isconfadded As Boolean = False

        objSQLConnection.Open()
        Dim objSQLTranx As SqlCeTransaction = objSQLConnection.BeginTransaction

        ' Finds out whether an INVOICE MECHANISM row already exists, so the later write is either
        ' an UPDATE or an INSERT and the row is not duplicated.
        Dim checkquery As String = "Select ConfigValue from AppConfig where ConfigType = 'INVOICE MECHANISM'"
        Dim cmd As New SqlCeCommand(checkquery, objSQLConnection)
        Dim reader = cmd.ExecuteReader()
        If (reader.Read()) Then
            isconfadded = True
        End If
        reader.Close()

        Dim invoiceprintsize As String = String.Empty
        ' Maps the size shown to a stored print template name. Example: "58mm" is saved as "58mm
        ' Trend 1"; no selection or any other value is saved as "A4 Trend 4".
        Select Case PrintSizeComboBox.SelectedItem
            Case "A4"
                invoiceprintsize = "A4 Trend 4"
            Case "A5"
                invoiceprintsize = "A5 Classic 1"
            Case "58mm"
                invoiceprintsize = "58mm Trend 1"
            Case "72mm"
                invoiceprintsize = "72mm Trend 1"
            Case Else
                invoiceprintsize = "A4 Trend 4"
        End Select

        Using objcmd As New SqlCeCommand
            objcmd.Transaction = objSQLTranx
            objcmd.Connection = objSQLConnection
            objcmd.CommandType = CommandType.Text
            ' This UPDATE has no WHERE clause, so every AppSettings row receives the chosen
            ' template.
            objcmd.CommandText = "Update AppSettings SET PrintInvType = @PrintInvType"
            objcmd.Parameters.AddWithValue("@PrintInvType", invoiceprintsize)
            Try
                objcmd.ExecuteNonQuery()
            Catch ex As Exception
                ' On failure the transaction is rolled back, the connection is closed and the
                ' error is shown and logged. If the rollback itself throws, the handler reports it
                ' and returns at once.
                Try
                    objSQLTranx.Rollback()
                Catch exr As Exception
                    DatabaseLogging.LogEvent(exr.ToString.Substring(0, 250), "Error", "WF Save 1 RB")
                    MessageBox.Show(("Something Wrong Happened!! Try Again"), "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Return
                End Try
                If (objSQLConnection.State = ConnectionState.Open) Then
                    objSQLConnection.Close()
                End If
                MessageBox.Show(("Something Wrong Happened!! Try Again"), "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "WF Save 1")
                Return
            End Try
        End Using

        Dim sIsql = String.Empty

        If isconfadded = True Then
            sIsql &= "Update AppConfig SET ConfigValue = @ConfigValue WHERE ConfigType = @ConfigType"
        Else
            sIsql &= "INSERT INTO AppConfig (ConfigValue, ConfigType) VALUES (@ConfigValue, @ConfigType)"
        End If

        Using objcmd As New SqlCeCommand
            objcmd.Transaction = objSQLTranx
            objcmd.Connection = objSQLConnection
            objcmd.CommandType = CommandType.Text
            objcmd.CommandText = sIsql
            With objcmd
                .Parameters.AddWithValue("@ConfigValue", [interface])
                .Parameters.AddWithValue("@ConfigType", "INVOICE MECHANISM")
            End With

            Try
                objcmd.ExecuteNonQuery()
            Catch ex As Exception
                Try
                    objSQLTranx.Rollback()
                Catch exr As Exception
                    MessageBox.Show(("Something Wrong Happened!! Try Again"), "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Return
                End Try
                If (objSQLConnection.State = ConnectionState.Open) Then
                    objSQLConnection.Close()
                End If
                MessageBox.Show(("Something Wrong Happened!! Try Again"), "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "WF Save 2")
                Return
            End Try
        End Using

        ' Immediate mode flushes the committed changes to the database file before Commit returns,
        ' ahead of the restart that the countdown will trigger.
        objSQLTranx.Commit(CommitMode.Immediate)

        If (objSQLConnection.State = ConnectionState.Open) Then
            objSQLConnection.Close()
        End If

        ' datepassed gives a 20-second countdown and shows the default credentials panel;
        ' otherwise the countdown is 10 seconds and that panel stays hidden.
        If datepassed = True Then
            countdown = 20
            DefaultCredentialsPanel.Visible = True
        Else
            countdown = 10
            DefaultCredentialsPanel.Visible = False
        End If

        SuccessPanel.Dock = DockStyle.Fill
        PreferencesPanel.Visible = False
        SuccessPanel.Visible = True
        RestartTimer.Enabled = True

    End Sub
#End Region

#Region "Complete Business Information"
    ''' <summary>
    ''' Offers India as the only country and locks the box, so the state list depends on that one
    ''' value.
    ''' </summary>
    Private Sub loadregion()
        loadstatesadd()
        CountryComboBox.Text = "India"
        CountryComboBox.Enabled = False
    End Sub

    Private Sub CountryComboBox_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CountryComboBox.SelectedIndexChanged
        If Not Trim(CountryComboBox.Text) = "" Then
            loadstatesname(Trim(CountryComboBox.Text))
        End If
    End Sub
    Private Sub CountryComboBox_Leave(sender As Object, e As EventArgs) Handles CountryComboBox.Leave
        If Not Trim(CountryComboBox.Text) = "" Then
            loadstatesname(Trim(CountryComboBox.Text))
        End If
    End Sub
    ''' <summary>
    ''' Binds the state list from the "statename" lookup table, with State as the value and
    ''' StateName as the text, then clears Text so no state starts out chosen.
    ''' </summary>
    Private Sub loadstatesname(selectedvalue As String)
        StateComboBox.ValueMember = "State"
        StateComboBox.DisplayMember = "StateName"
        StateComboBox.DataSource = BillingData.LoadLookupTable("statename")
        StateComboBox.Text = ""
    End Sub

    Private Sub loadstatesadd()
        CountryComboBox.Items.Add("India")
    End Sub

    ''' <summary>
    ''' Reuses StateComboBox for region types, with one column as both value and text, which
    ''' replaces any state binding already in place.
    ''' </summary>
    Private Sub loadregiontype()
        StateComboBox.ValueMember = "PrimaryRegionType"
        StateComboBox.DisplayMember = "PrimaryRegionType"
        StateComboBox.DataSource = BillingData.LoadLookupTable("regiontype")
        StateComboBox.Text = ""
    End Sub
#End Region

#Region "Activate License"
    ''' <summary>
    ''' Resets the tick count and the result flags before each attempt so an earlier run cannot
    ''' carry over, then shows the server panel and starts the timer.
    ''' </summary>
    Private Sub initiateiprequest()
        cnttimernew = 0
        successreturn = False
        customerid = False
        ServerRequestLabel.Text = SignatureVerifier.FormatCode(10650444UI)
        ServerPanel.Visible = True
        ActivationTimer.Enabled = True
    End Sub

    Private Sub ActivationTimer_Tick(sender As Object, e As EventArgs) Handles ActivationTimer.Tick
        ' The worker starts on the sixth tick, when the count has reached 5. Refresh repaints the
        ' label at once, because this handler runs on the UI thread.
        If cnttimernew > 4 Then
            ServerRequestLabel.Text = "Please wait . . . . . processing your activation request"
            ServerRequestLabel.Refresh()
            ' RunWorkerAsync throws if the worker is still busy, so a run already in progress is
            ' left alone.
            If Not ActivationWorker.IsBusy Then
                ActivationWorker.RunWorkerAsync()
            End If
            ActivationTimer.Enabled = False
        End If
        cnttimernew += 1
    End Sub
#End Region

#Region "Get MachineID and IP Address"
    ''' <summary>
    ''' Returns the last IPv4 address in the host's address list, or an empty string when the host
    ''' has none. IPv6 entries are skipped.
    ''' </summary>
    Private Function GetLocalIPAddress() As String
        Dim ipaddr As String = String.Empty

        Dim host As IPHostEntry
        host = Dns.GetHostEntry(Dns.GetHostName())
        For Each ip As IPAddress In host.AddressList
            If ip.AddressFamily = Sockets.AddressFamily.InterNetwork Then
                ipaddr = ip.ToString()
            End If
        Next

        Return ipaddr
    End Function
#End Region

#Region "Restart Code"
    Private Sub GenerateTimer_Tick(sender As Object, e As EventArgs) Handles GenerateTimer.Tick
        If cnttimer > 3 Then
            GenerateWorker.RunWorkerAsync()
            GenerateTimer.Enabled = False
        End If
        cnttimer += 1
    End Sub

    Private Sub RestartButton_Click(sender As Object, e As EventArgs) Handles RestartButton.Click
        wasforfullversion = True
        Application.Restart()
    End Sub

    ''' <summary>
    ''' The label shows the value before it is decremented. Example: starting from 10, ticks display
    ''' 10 down to 0, and the eleventh tick takes countdown to -1 and restarts the application.
    ''' </summary>
    Private Sub RestartTimer_Tick(sender As Object, e As EventArgs) Handles RestartTimer.Tick
        RestartMessageLabel.Text = "Application will restart in . . . . . " & countdown & " seconds"
        countdown -= 1
        If countdown < 0 Then
            SendOtpTimer.Enabled = False
            ' The flag is set before Close so FormClosing does not end the application before
            ' Restart is called.
            wasforfullversion = True
            Me.Close()
            Application.Restart()
        End If
    End Sub
#End Region

    Private Sub LicenseActivationForm_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        ' Ends the application only when the user closes the form, no restart is under way and
        ' exit is not suppressed.
        If _suppressExit = False AndAlso (e.CloseReason = CloseReason.UserClosing And wasforfullversion = False) Then
            Application.Exit()
        End If
    End Sub

    Private Sub OtpTextBox_KeyPress(sender As Object, e As KeyPressEventArgs) Handles OtpTextBox.KeyPress
        ' Lets through digits and control keys such as Backspace. Char.IsNumber also accepts
        ' numeric characters from other Unicode scripts.
        If Not Char.IsNumber(e.KeyChar) AndAlso Not Char.IsControl(e.KeyChar) Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' OtpMaskLabel works as a placeholder and is shown only while the box is empty; EmailMaskLabel
    ''' below does the same for the email box.
    ''' </summary>
    Private Sub OtpTextBox_TextChanged(sender As Object, e As EventArgs) Handles OtpTextBox.TextChanged
        If OtpTextBox.TextLength > 0 Then
            OtpMaskLabel.Visible = False
        Else
            OtpMaskLabel.Visible = True
        End If
    End Sub

    Private Sub EmailTextBox_TextChanged(sender As Object, e As EventArgs) Handles EmailTextBox.TextChanged
        If EmailTextBox.TextLength > 0 Then
            EmailMaskLabel.Visible = False
        Else
            EmailMaskLabel.Visible = True
        End If
    End Sub
End Class
