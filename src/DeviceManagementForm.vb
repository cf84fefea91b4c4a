' Manages a single biometric attendance device through the zkemkeeper CZKEM object and a SQL
' Server Compact database, with the device id fixed at "1" in every query. The setup page saves
' IP, port, connection type, an active flag and a RecordTimings mode into BiometricSetup.
' DeviceSetup reloads these into cached fields, and those fields later gate and drive the device
' connection. Connecting fills the device info labels and enables the command buttons, and every
' command checks the shared bIsConnected flag before calling the SDK. Downloading attendance reads
' the device log, maps each enrollment number to an employee, and writes AttendanceRegister and
' AttendanceTimings rows according to the saved mode, while the users page lists device users in
' UsersTable.
Imports zkemkeeper
Imports System.Data.SqlServerCe

Public Class DeviceManagementForm
    ''' <summary>
    ''' One SDK object serves every device command on this form, so whatever Connect_Net last
    ''' attached it to is what all later commands talk to.
    ''' </summary>
    Dim objzkeeper As New CZKEM
    ''' <summary>
    ''' Set only by the connect, disconnect and power-off paths; every device command and info read
    ''' checks it before touching the SDK.
    ''' </summary>
    Dim bIsConnected As Boolean = False
    Dim sCon As String = BillingData.GetConnectionString()
    ''' <summary>
    ''' Shared connection for short reads: DeviceSetup, the save check and the download open and
    ''' close it around their work, and the lookup functions further down run on it without opening
    ''' it themselves.
    ''' </summary>
    Dim con As New SqlCeConnection(sCon)
    ''' <summary>
    ''' The cached address and port are filled by DeviceSetup from the saved row, and connecting and
    ''' downloading use them rather than the text boxes, so an edit has no effect until it is saved
    ''' and reloaded.
    ''' </summary>
    Dim sdeviceip As String = String.Empty
    Dim sdeviceport As String = String.Empty
    ''' <summary>
    ''' Picks the branch in DownloadAttendanceData; it stays empty when no BiometricSetup row has
    ''' been loaded.
    ''' </summary>
    Dim srecordtimings As String = String.Empty
    ''' <summary>
    ''' Gate for connecting, taken from the saved Active column; it stays False when there is no
    ''' setup row or the column is null.
    ''' </summary>
    Dim isactive As Boolean = False
    ''' <summary>
    ''' Gets its four String columns once in Addcolumn at load; the users page clears and refills
    ''' only its rows.
    ''' </summary>
    Friend UsersTable As New DataTable
    ''' <summary>
    ''' Output buffers for the serial number, product code and firmware strings, cleared at the
    ''' start of each connect.
    ''' </summary>
    Dim dvalue1 As String = String.Empty
    Dim dvalue2 As String = String.Empty
    Dim dvalue3 As String = String.Empty
    ''' <summary>
    ''' The next two buffers receive the two device status values shown as registered users and user
    ''' capacity.
    ''' </summary>
    Dim dvalue4 As Integer = 0
    Dim dvalue5 As Integer = 0
    ''' <summary>
    ''' Reset to False at each connect.
    ''' </summary>
    Dim isdoor As Boolean = False


    ''' <summary>
    ''' Columns must exist before any users read, and index 0 is only a default that DeviceSetup,
    ''' reached through ActivateSetup, replaces with the saved mode when one exists.
    ''' </summary>
    Private Sub frmbiometricmanager_Load(sender As Object, e As EventArgs) Handles Me.Load
        Me.Icon = System.Drawing.Icon.ExtractAssociatedIcon(Application.ExecutablePath)
        MainMenu.Renderer = New ToolStripProfessionalRenderer(New CustomColorTable())

        Addcolumn()
        RecordTimingsComboBox.SelectedIndex = 0

        ActivateSetup()


    End Sub
    ''' <summary>
    ''' Shows the setup panel, marks its menu item as selected and the other two with the unselected
    ''' colour, then reloads the saved setup. The save handler calls it after a commit, so the
    ''' cached IP, port, active flag and mode match what was just stored.
    ''' </summary>
    Private Sub ActivateSetup()
        'Status Change
        DeviceSetupMenuItem.BackColor = Color.WhiteSmoke
        DeviceSetupMenuItem.ForeColor = Color.Black
        UsersPanel.Visible = False
        CommandPanel.Visible = False
        DeviceSetupPanel.Dock = DockStyle.Fill
        DeviceSetupPanel.Visible = True
        'Next Status Change
        CommandCenterMenuItem.BackColor = Color.FromArgb(CType(CType(8, Byte), Integer), CType(CType(53, Byte), Integer), CType(CType(81, Byte), Integer))
        CommandCenterMenuItem.ForeColor = Color.White
        UsersMenuItem.BackColor = Color.FromArgb(CType(CType(8, Byte), Integer), CType(CType(53, Byte), Integer), CType(CType(81, Byte), Integer))
        UsersMenuItem.ForeColor = Color.White

        DeviceSetup()

    End Sub

    Private Sub DeviceSetupToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DeviceSetupMenuItem.Click
        ActivateSetup()
    End Sub
    ''' <summary>
    ''' The same panel switch as ActivateSetup, here for the command panel; nothing is reloaded from
    ''' the database.
    ''' </summary>
    Private Sub CommandCenterToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CommandCenterMenuItem.Click
        'Status Change
        CommandCenterMenuItem.BackColor = Color.WhiteSmoke
        CommandCenterMenuItem.ForeColor = Color.Black
        UsersPanel.Visible = False
        DeviceSetupPanel.Visible = False
        CommandPanel.Dock = DockStyle.Fill
        CommandPanel.Visible = True
        'Next Status Change
        DeviceSetupMenuItem.BackColor = Color.FromArgb(CType(CType(8, Byte), Integer), CType(CType(53, Byte), Integer), CType(CType(81, Byte), Integer))
        DeviceSetupMenuItem.ForeColor = Color.White
        UsersMenuItem.BackColor = Color.FromArgb(CType(CType(8, Byte), Integer), CType(CType(53, Byte), Integer), CType(CType(81, Byte), Integer))
        UsersMenuItem.ForeColor = Color.White
    End Sub
    ''' <summary>
    ''' Panel switch for the users page; the grid is filled only when GetUsersButton is pressed.
    ''' </summary>
    Private Sub UsersToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles UsersMenuItem.Click
        'Status Change
        UsersMenuItem.BackColor = Color.WhiteSmoke
        UsersMenuItem.ForeColor = Color.Black
        CommandPanel.Visible = False
        DeviceSetupPanel.Visible = False
        UsersPanel.Dock = DockStyle.Fill
        UsersPanel.Visible = True
        'Next Status Change
        DeviceSetupMenuItem.BackColor = Color.FromArgb(CType(CType(8, Byte), Integer), CType(CType(53, Byte), Integer), CType(CType(81, Byte), Integer))
        DeviceSetupMenuItem.ForeColor = Color.White
        CommandCenterMenuItem.BackColor = Color.FromArgb(CType(CType(8, Byte), Integer), CType(CType(53, Byte), Integer), CType(CType(81, Byte), Integer))
        CommandCenterMenuItem.ForeColor = Color.White

    End Sub
    Private Sub btnsavesetup_Click(sender As Object, e As EventArgs) Handles SaveButton.Click

        ' Three gates run before any database work. The first blocks when
        ' AccessControl.IsAdminMode is True, the second passes only when HasSubscription and
        ' ShowCustomerPo are both True, and the third passes only when UserRights.IsRestrictedMode
        ' is True.
        If AccessControl.IsAdminMode = True Then
            MessageBox.Show("This feature is not available in the Lite Edition. Upgrade to access this feature and enjoy additional benefits.", "Alert", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        Else
            If Defaults.HasSubscription = True Then
                If Defaults.ShowCustomerPo = False Then
                    MessageBox.Show("This feature is not included in your current subscription plan. Please upgrade to access this feature.", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Exit Sub
                End If
            Else
                MessageBox.Show("This feature is not included in your current subscription plan. Please upgrade to access this feature.", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If
        End If

        If UserRights.IsRestrictedMode = False Then
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If


        ' Both fields are checked together so each error icon reflects its own field, and a valid
        ' pair hides both. Trim makes whitespace-only input count as empty.
        If Trim(PortTextBox.Text) = "" OrElse Trim(IpTextBox.Text) = "" Then

            If Trim(PortTextBox.Text) = "" Then
                PortErrorIcon.Visible = True
            Else
                PortErrorIcon.Visible = False
            End If

            If Trim(IpTextBox.Text) = "" Then
                IpErrorIcon.Visible = True
            Else
                IpErrorIcon.Visible = False
            End If

            MessageBox.Show("Please enter all required fields!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        Else
            PortErrorIcon.Visible = False
            IpErrorIcon.Visible = False
        End If

        If MessageBox.Show("Are you sure to save device setup?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then Exit Sub

        ' The form manages a single device, so its id is fixed here just as it is in every query
        ' string.
        Dim deviceId As String = "1"
        Dim deviceIp As String = Trim(IpTextBox.Text)
        Dim devicePort As String = Trim(PortTextBox.Text)
        Dim connType As String = String.Empty
        ' SelectedItem is never null here, because Load sets index 0 and DeviceSetup resets any
        ' unmatched value to 0.
        Dim recordtimings As String = RecordTimingsComboBox.SelectedItem.ToString
        Dim active As Boolean = ActiveCheckBox.Checked

        ' Stored as "AUTO" or "MANUAL"; DeviceSetup treats any stored value other than "AUTO" as
        ' manual.
        If AutoRadioButton.Checked = True Then connType = "AUTO" Else connType = "MANUAL"


        'Create/Update Setup
        Dim query As String = String.Empty
        ' The existence check runs on the shared connection, which is closed again before the
        ' write so the write can use its own connection and transaction.
        con.Open()

        Dim cmdcheck As String = "Select Id from BiometricSetup where DeviceId = '1'"
        Dim cmdselect As New SqlCeCommand(cmdcheck, con)
        Dim drrecord As SqlCeDataReader = cmdselect.ExecuteReader

        ' An existing row for device "1" is updated and otherwise one is inserted. The UPDATE
        ' reuses @CreatedBy and @CreatedOn as its UpdatedBy and UpdatedOn values.
        If drrecord.Read = True Then
            'Update
            query += "UPDATE BiometricSetup SET DeviceIP = @DeviceIP, DevicePort = @DevicePort, ConnType = @ConnType, Active = @Active, RecordTimings = @RecordTimings, "
            query += "UpdatedBy = @CreatedBy, UpdatedOn = @CreatedOn WHERE DeviceId = @DeviceId"
        Else
            'Insert
            query += "INSERT INTO BiometricSetup (DeviceId, DeviceIP, DevicePort, ConnType, RecordTimings, Active, CreatedBy, CreatedOn) "
            query += "VALUES (@DeviceId, @DeviceIP, @DevicePort, @ConnType, @RecordTimings, @Active, @CreatedBy, @CreatedOn)"
        End If

        drrecord.Close()
        con.Close()

        ' This local con shadows the form's field for the rest of the method, and the transaction
        ' and command live on it.
        Using con As New SqlCeConnection(sCon)
            con.Open()
            Dim trn As SqlCeTransaction = con.BeginTransaction

            Using cmd As New SqlCeCommand
                With cmd
                    .Transaction = trn
                    .Connection = con
                    .CommandType = CommandType.Text
                    .CommandText = query
                    .Parameters.AddWithValue("@DeviceId", deviceId)
                    .Parameters.AddWithValue("@DeviceIp", deviceIp)
                    .Parameters.AddWithValue("@DevicePort", devicePort)
                    .Parameters.AddWithValue("@ConnType", connType)
                    .Parameters.AddWithValue("@RecordTimings", recordtimings)
                    .Parameters.AddWithValue("@Active", active)
                    .Parameters.AddWithValue("@CreatedBy", Defaults.CompanyName)
                    ' The timestamp parameter is typed as DateTime explicitly instead of being
                    ' inferred by AddWithValue.
                    .Parameters.Add("@CreatedOn", SqlDbType.DateTime).Value = Now
                    Try
                        .ExecuteNonQuery()
                        ' After the commit, ActivateSetup reloads the row into the cached fields,
                        ' which is what lets the connect handler see a newly set Active flag,
                        ' address or port.
                        trn.Commit(CommitMode.Immediate)
                        con.Close()
                        ActivateSetup()
                        DatabaseLogging.LogEvent("Device setup saved successfully", "User", "Biometric Device Save")
                        MessageBox.Show("Device Setup Saved Successfully!!", "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Catch ex As Exception
                        ' If the rollback itself fails, that exception is the one logged and the
                        ' method leaves early; otherwise the original exception is logged. The
                        ' user sees the same message either way.
                        Try
                            trn.Rollback()
                        Catch ex2 As Exception
                            DatabaseLogging.LogEvent(ex2.ToString.Substring(0, 250), "Error", "Biometric Device Save RB")
                            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Exit Sub
                        End Try
                        con.Close()
                        DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Biometric Device Save")
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    End Try
                End With
            End Using
        End Using


    End Sub
    ''' <summary>
    ''' Loads the single setup row into the controls and cached fields. When no row exists nothing
    ''' changes, so isactive stays False and srecordtimings keeps its earlier value.
    ''' </summary>
    Private Sub DeviceSetup()

        con.Open()

        Dim cmdcheck As String = "select DeviceIP, DevicePort, ConnType, Active, RecordTimings from BiometricSetup where DeviceId = '1'"
        Dim cmd As New SqlCeCommand(cmdcheck, con)
        Dim drrecord As SqlCeDataReader = cmd.ExecuteReader

        If drrecord.Read = True Then

            ' A null, empty or unmatched stored value falls back to index 0. FindStringExact
            ' returns -1 for a value not in the list, and that -1 is replaced by 0 two lines down.
            If drrecord.Item("RecordTimings") IsNot DBNull.Value Then
                If drrecord.Item("RecordTimings").ToString = "" Then
                    RecordTimingsComboBox.SelectedIndex = 0
                Else
                    RecordTimingsComboBox.SelectedIndex = RecordTimingsComboBox.FindStringExact(CStr(drrecord.Item("RecordTimings")))
                    If RecordTimingsComboBox.SelectedIndex < 0 Then RecordTimingsComboBox.SelectedIndex = 0

                End If
            Else
                RecordTimingsComboBox.SelectedIndex = 0
            End If

            ' Takes the combo's text, which DownloadAttendanceData compares against "ENTRY",
            ' "EXIT" and "ENTRY-EXIT".
            srecordtimings = RecordTimingsComboBox.SelectedItem.ToString


            ' A null column leaves both the text box and the cached value as they were.
            If drrecord.Item("DeviceIP") IsNot DBNull.Value Then
                IpTextBox.Text = drrecord.Item("DeviceIP").ToString
                sdeviceip = drrecord.Item("DeviceIP").ToString
                IpErrorIcon.Visible = False
            End If

            If drrecord.Item("DevicePort") IsNot DBNull.Value Then
                PortTextBox.Text = drrecord.Item("DevicePort").ToString
                sdeviceport = drrecord.Item("DevicePort").ToString
                PortErrorIcon.Visible = False
            End If

            If drrecord.Item("ConnType") IsNot DBNull.Value Then
                If drrecord.Item("ConnType").ToString = "AUTO" Then
                    AutoRadioButton.Checked = True
                Else
                    ManualRadioButton.Checked = True
                End If
            End If


            ' A null Active counts as inactive, which blocks connecting until the setup is saved
            ' with the box checked.
            If drrecord.Item("Active") IsNot DBNull.Value Then
                If CBool(drrecord.Item("Active")) = True Then
                    ActiveCheckBox.Checked = True
                    isactive = True
                Else
                    ActiveCheckBox.Checked = False
                    isactive = False
                End If
            Else
                isactive = False
            End If

        End If

        drrecord.Close()
        con.Close()

    End Sub

    ''' <summary>
    ''' Toggles on the button text: "Connect Device" means disconnected, and any other text takes
    ''' the disconnect branch. Both branches first pass the subscription check, which applies only
    ''' when HasSubscription is True, then the cached active flag, then a ping. The ping tests the
    ''' address typed in IpTextBox, while Connect_Net uses the saved sdeviceip and sdeviceport.
    ''' </summary>
    Private Sub btnconnect_Click(sender As Object, e As EventArgs) Handles ConnectButton.Click

        If Defaults.HasSubscription = True Then
            If Defaults.ShowCustomerPo = False Then
                MessageBox.Show("This feature is not included in your current subscription plan. Please upgrade to access this feature.", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If
        End If

        If isactive = False Then
            MessageBox.Show("First Make Device Active Through Device Setup!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        If IsHostReachable(IpTextBox.Text.Trim()) = False Then
            MessageBox.Show(String.Format("Device not responding at {0}, {1}!!", IpTextBox.Text.Trim(), PortTextBox.Text.Trim()), "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        'access command center
        If ConnectButton.Text = "Connect Device" Then

            dvalue1 = String.Empty
            dvalue2 = String.Empty
            dvalue3 = String.Empty
            dvalue4 = 0
            dvalue5 = 0
            isdoor = False

            Dim idwErrorCode As Integer

            Cursor = Cursors.WaitCursor

            ' bIsConnected is set and the groups enabled before the info reads, because each read
            ' helper refuses to run while the flag is False.
            If objzkeeper.Connect_Net(sdeviceip, CInt(sdeviceport)) = True Then
                bIsConnected = True
                ConnectButton.Text = "Disconnect Device"
                MachineCommandsGroupBox.Enabled = True
                DeviceInfoGroupBox.Enabled = True

                ' Each read shows its own error and returns, so one failing read does not stop the
                ' next; the cursor is restored only after all six have run.
                GetInfo()

                GetModelInfo()

                GetSerialNumber()

                GetLogCount()

                GetLogCapacity()

                CheckAC()

                Cursor = Cursors.Default
            Else
                bIsConnected = False
                ' GetLastError fills idwErrorCode ByRef with the SDK's code for the failed
                ' connect, and that code is shown to the user.
                objzkeeper.GetLastError(idwErrorCode)
                Dim resp As DialogResult = MessageBox.Show(String.Format("Unable to connect the device, ErrorCode = {0}!!", idwErrorCode.ToString), "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Cursor = Cursors.Default
                Exit Sub
            End If
        Else
            Cursor = Cursors.WaitCursor
            ' ResetInfo sets the button text back to "Connect Device", which flips the toggle for
            ' the next click.
            objzkeeper.Disconnect()
            ResetInfo()
            bIsConnected = False
            Cursor = Cursors.Default
        End If

    End Sub

    ''' <summary>
    ''' Returns True only for a successful echo reply within the timeout. IPAddress.Parse accepts
    ''' only a literal address, so host names, empty text or malformed input throw, land in the
    ''' catch and return False.
    ''' </summary>
    Public Shared Function IsHostReachable(ByVal HosttoPing As String) As Boolean
        Try
            Dim hostIPAddress As System.Net.IPAddress = System.Net.IPAddress.Parse(HosttoPing)


            Dim ping As New System.Net.NetworkInformation.Ping()
            Dim options As New System.Net.NetworkInformation.PingOptions()
            options.DontFragment = True
            ' The payload is 32 ASCII bytes, sent with DontFragment set.
            Dim data As String = "aaaaaaaaaaaaaaaaaaaaaaaaaaaaaaaa"
            Dim buffer As Byte() = System.Text.Encoding.ASCII.GetBytes(data)
            ' Ping.Send takes its timeout in milliseconds.
            Dim timeout As Integer = 120
            Dim reply As System.Net.NetworkInformation.PingReply = ping.Send(hostIPAddress, timeout, buffer, options)
            If reply.Status = System.Net.NetworkInformation.IPStatus.Success Then
                Return True
            Else
                Return False
            End If

        Catch err As Exception
            Return False
        End Try
    End Function


    ''' <summary>
    ''' The While body always exits on its first pass, so it works as a one-time guard; every device
    ''' command here uses the same pattern. On success the firmware string lands in dvalue3 and the
    ''' label, and on failure the SDK's last error code is shown.
    ''' </summary>
    Private Sub GetInfo()

        While (bIsConnected = False)
            MessageBox.Show("Please Connect Device First!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End While

        Dim iError As Integer

        'Firmware info
        If objzkeeper.GetFirmwareVersion(1, dvalue3) = True Then
            FirmwareLabel.Text = dvalue3
            Exit Sub
        Else
            objzkeeper.GetLastError(iError)
            Dim reso As DialogResult = MessageBox.Show(String.Format("Operation Failed, ErrorCode = {0}!!", iError.ToString), "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

    End Sub

    ''' <summary>
    ''' The same pattern as GetInfo, here for the product code, which is stored in dvalue2 and shown
    ''' as the model.
    ''' </summary>
    Private Sub GetModelInfo()

        While (bIsConnected = False)
            MessageBox.Show("Please Connect Device First!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End While

        Dim iError As Integer

        If objzkeeper.GetProductCode(1, dvalue2) Then

            ModelLabel.Text = dvalue2

            Exit Sub
        Else
            objzkeeper.GetLastError(iError)
            MessageBox.Show(String.Format("Operation Failed, ErrorCode = {0}!!", iError.ToString), "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' The same pattern for the serial number, which is stored in dvalue1.
    ''' </summary>
    Private Sub GetSerialNumber()
        While (bIsConnected = False)
            MessageBox.Show("Please Connect Device First!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End While

        Dim iError As Integer

        If objzkeeper.GetSerialNumber(1, dvalue1) Then

            SerialLabel.Text = dvalue1
            Exit Sub
        Else
            objzkeeper.GetLastError(iError)
            MessageBox.Show(String.Format("Operation Failed, ErrorCode = {0}!!", iError.ToString), "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Reads device status item 2 into dvalue4 and shows it as the registered users count. The
    ''' clear-logs handler also calls it to refresh that label.
    ''' </summary>
    Private Sub GetLogCount()
        While (bIsConnected = False)
            MessageBox.Show("Please Connect Device First!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End While

        Dim iError As Integer

        If objzkeeper.GetDeviceStatus(1, 2, dvalue4) = True Then
            RegisteredUsersLabel.Text = dvalue4.ToString
            Exit Sub
        Else
            objzkeeper.GetLastError(iError)
            MessageBox.Show(String.Format("Operation Failed, ErrorCode = {0}!!", iError.ToString), "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
    End Sub
    ''' <summary>
    ''' Reads device status item 8 into dvalue5 and shows it as the user capacity.
    ''' </summary>
    Private Sub GetLogCapacity()
        While (bIsConnected = False)
            MessageBox.Show("Please Connect Device First!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End While

        Dim iError As Integer

        If objzkeeper.GetDeviceStatus(1, 8, dvalue5) = True Then
            UserCapacityLabel.Text = dvalue5.ToString
            Exit Sub
        Else
            objzkeeper.GetLastError(iError)
            MessageBox.Show(String.Format("Operation Failed, ErrorCode = {0}!!", iError.ToString), "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Any non-zero value from GetACFun counts as access-control support, and this is the only path
    ''' that enables the unlock button. A failed call leaves both the label and the button as they
    ''' were.
    ''' </summary>
    Private Sub CheckAC()
        While (bIsConnected = False)
            MessageBox.Show("Please Connect Device First!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End While
        Dim iError As Integer
        Dim iValue As Integer
        If objzkeeper.GetACFun(iValue) = True Then
            If iValue <> 0 Then
                SupportAcLabel.Text = "Yes"
                AcUnlockButton.Enabled = True
            Else
                SupportAcLabel.Text = "No"
                AcUnlockButton.Enabled = False
            End If

        Else
            objzkeeper.GetLastError(iError)
            MessageBox.Show(String.Format("Operation Failed, ErrorCode = {0}!!", iError.ToString), "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' After a successful power-off the form disconnects and resets its controls, since the link is
    ''' gone. On failure the connection and labels are left untouched.
    ''' </summary>
    Private Sub btnoff_Click(sender As Object, e As EventArgs) Handles PowerOffButton.Click
        While (bIsConnected = False)
            Dim resp As DialogResult = MessageBox.Show("Please Connect Device First!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End While

        Dim iError As Integer

        Cursor = Cursors.WaitCursor

        If (objzkeeper.PowerOffDevice(1) = True) Then

            objzkeeper.Disconnect()
            ResetInfo()
            bIsConnected = False

            Dim resp As DialogResult = MessageBox.Show("Device Switched Off Successfully!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Else
            objzkeeper.GetLastError(iError)
            MessageBox.Show(String.Format("Operation Failed, ErrorCode = {0}!!", iError.ToString), "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If
        Cursor = Cursors.Default
    End Sub

    Private Sub btnsynctime_Click(sender As Object, e As EventArgs) Handles SyncTimeButton.Click
        While (bIsConnected = False)
            MessageBox.Show("Please Connect Device First!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End While

        Dim iError As Integer

        Cursor = Cursors.WaitCursor

        ' RefreshData is called only after the time set succeeds, and its result is not checked.
        If objzkeeper.SetDeviceTime(1) = True Then

            objzkeeper.RefreshData(1)

            Dim respp As DialogResult = MessageBox.Show("Device Time Synced Successfully!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Else
            objzkeeper.GetLastError(iError)
            Dim respn As DialogResult = MessageBox.Show(String.Format("Operation Failed, ErrorCode = {0}!!", iError.ToString), "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If


        Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' On success the labels are reset and the command groups disabled, but Disconnect is not
    ''' called and bIsConnected stays True. The next click on the connect button still takes the
    ''' connect branch, because ResetInfo set its text back to "Connect Device".
    ''' </summary>
    Private Sub btnrestart_Click(sender As Object, e As EventArgs) Handles RestartButton.Click
        While (bIsConnected = False)
            MessageBox.Show("Please Connect Device First!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End While

        Dim iError As Integer

        Cursor = Cursors.WaitCursor

        If (objzkeeper.RestartDevice(1) = True) Then

            ResetInfo()

            Dim resp As DialogResult = MessageBox.Show("Device Restart Process Started!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Information)

        Else
            objzkeeper.GetLastError(iError)
            Dim resp As DialogResult = MessageBox.Show(String.Format("Operation Failed, ErrorCode = {0}!!", iError.ToString), "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If


        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Reachable only after CheckAC has enabled the button; success here means the ACUnlock call
    ''' itself returned True.
    ''' </summary>
    Private Sub btnacunlock_Click(sender As Object, e As EventArgs) Handles AcUnlockButton.Click
        While (bIsConnected = False)
            Dim resp As DialogResult = MessageBox.Show("Please Connect Device First!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End While

        Dim iError As Integer

        Cursor = Cursors.WaitCursor

        If objzkeeper.ACUnlock(1, 10) = True Then
            MessageBox.Show("Door Unlock Command Sent Successfully!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Else
            objzkeeper.GetLastError(iError)
            MessageBox.Show(String.Format("Operation Failed, ErrorCode = {0}!!", iError.ToString), "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If

        Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Restores the disconnected look. The button text is the toggle state read by the connect
    ''' handler, so this must run whenever the link is dropped. bIsConnected is left to the callers.
    ''' </summary>
    Private Sub ResetInfo()

        ConnectButton.Text = "Connect Device"
        SerialLabel.Text = "Not Available"
        ModelLabel.Text = "Not Available"
        RegisteredUsersLabel.Text = "Not Available"
        SupportAcLabel.Text = "Not Available"
        UserCapacityLabel.Text = "Not Available"
        FirmwareLabel.Text = "Not Available"

        MachineCommandsGroupBox.Enabled = False
        DeviceInfoGroupBox.Enabled = False

    End Sub

    ''' <summary>
    ''' Pings the saved address rather than the text box, since that is the address the connection
    ''' was made with. The inner bIsConnected test repeats the guard above.
    ''' </summary>
    Private Sub btnsyncatt_Click(sender As Object, e As EventArgs) Handles DownloadAttendanceButton.Click
        While (bIsConnected = False)
            Dim resp As DialogResult = MessageBox.Show("Please Connect Device First!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End While

        If IsHostReachable(sdeviceip) = False Then
            MessageBox.Show(String.Format("Device not responding at {0}, {1}!!", sdeviceip, sdeviceport), "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        Cursor = Cursors.WaitCursor

        If bIsConnected = True Then
            DownloadAttendanceData("")
        End If

        Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Reads every punch from the device, stores each punch of a known employee in
    ''' AttendanceRegister and AttendanceTimings as the saved RecordTimings mode says, then clears
    ''' the device log, the way the main window's automatic sync does. Each punch commits in its own
    ''' transaction, so a failure stops the download, leaves earlier punches stored and keeps the
    ''' device log to be read again. connKey is not read; the form's own connection string is used.
    ''' </summary>
    Private Sub DownloadAttendanceData(ByVal connKey As String)
        ' The whole log is buffered before any database work. Each entry holds the enrollment
        ' number, the date with no time part, and the time as text.
        Dim punches As New List(Of Tuple(Of String, Date, String))
        Dim enrollNumber As String = String.Empty
        Dim verifyMode, inOutMode, year, month, day, hour, minute, second, workCode As Integer

        ' ReadAllGLogData loads the log into the SDK, and each SSR_GetGeneralLogData call then
        ' returns one record through its ByRef arguments until it returns False.
        objzkeeper.ReadAllGLogData(1)
        While objzkeeper.SSR_GetGeneralLogData(1, enrollNumber, verifyMode, inOutMode, year, month, day, hour, minute, second, workCode)
            ' New Date(year, month, day) drops the clock time, so the time reaches the database
            ' only as the " : " joined text bound to @EntryTime and @ExitTime.
            punches.Add(Tuple.Create(enrollNumber, New Date(year, month, day),
                AppUtilities.PadTwoDigits(hour) + " : " + AppUtilities.PadTwoDigits(minute) + " : " + AppUtilities.PadTwoDigits(second)))
        End While
        ' The shared connection stays open across the loop for the lookup functions, while the
        ' writes go through a separate connection opened for each punch.
        con.Open()
        For Each punch As Tuple(Of String, Date, String) In punches
            ' A punch whose device user is no employee is not stored.
            If GetEmployeeStatus(punch.Item1) <> "2" Then Continue For
            Dim reference As String = "EMPLOYEE"
            ' GetEmployeeStatus has already confirmed a matching employee row, so this is that
            ' row's EmpId, and it is "" only when EmpId is null.
            Dim referenceId As String = GetEmployeeId(punch.Item1, reference)
            Dim attDate As Date = punch.Item2
            Dim queries As New List(Of String)

            ' A value other than the three cases, such as the empty string when no setup row was
            ' loaded, adds no queries. The punch's transaction then commits nothing, and the
            ' device log is still cleared at the end.
            Select Case srecordtimings
                Case "ENTRY"
                    ' Fills the latest same-day register row whose EntryTime is empty. Because any
                    ' same-day row sends the code to the UPDATE, it changes nothing when every
                    ' such row already has an entry. Example: an exit-only row from an 18:00 punch
                    ' gets its EntryTime from a later entry punch. A second entry punch that day
                    ' finds no null EntryTime, leaves the register as is, and only adds a timings
                    ' row.
                    If HasAttendanceRecord(referenceId, attDate, reference, "REGISTER", "ENTRY") OrElse
                        HasAttendanceRecord(referenceId, attDate, reference, "REGISTER", "RECORDPRESENT") Then
                        queries.Add("UPDATE AttendanceRegister SET EntryTime = @EntryTime, EntryType = @Type, EntryMachineId = @MachineId, UpdatedBy = @CreatedBy, UpdatedOn = @CreatedOn " &
                            "WHERE ID IN (Select TOP 1 ID from AttendanceRegister WHERE Reference = @Reference and ReferenceId = @ReferenceId and EntryTime IS NULL and DATEDIFF(day, AttDate, @AttDate)= 0 ORDER BY ID DESC)")
                    Else
                        queries.Add("INSERT INTO AttendanceRegister (Reference, ReferenceId, AttDate, EntryTime, EntryType, EntryMachineId, Present, CreatedBy, CreatedOn) " &
                            "VALUES (@Reference, @ReferenceId, @AttDate, @EntryTime, @Type, @MachineId, @Present, @CreatedBy, @CreatedOn)")
                    End If
                    ' Every entry punch adds its own timings row, whichever register branch ran.
                    queries.Add("INSERT INTO AttendanceTimings (Reference, ReferenceId, AttDate, EntryTime, EntryType, EntryMachineId, CreatedBy, CreatedOn) " &
                        "VALUES (@Reference, @ReferenceId, @AttDate, @EntryTime, @Type, @MachineId, @CreatedBy, @CreatedOn)")
                Case "EXIT"
                    ' Prefers the latest same-day row with no exit. If every same-day row already
                    ' has an exit, the latest row's exit is overwritten by this punch, and with no
                    ' row at all an exit-only row is inserted with Present set.
                    If HasAttendanceRecord(referenceId, attDate, reference, "REGISTER", "EXIT") Then
                        queries.Add("UPDATE AttendanceRegister SET ExitTime = @ExitTime, ExitType = @Type, ExitMachineId = @MachineId, UpdatedBy = @CreatedBy, UpdatedOn = @CreatedOn " &
                            "WHERE ID IN (Select TOP 1 ID from AttendanceRegister WHERE Reference = @Reference and ReferenceId = @ReferenceId and ExitTime IS NULL and DATEDIFF(day, AttDate, @AttDate)= 0 ORDER BY ID DESC)")
                    ElseIf HasAttendanceRecord(referenceId, attDate, reference, "REGISTER", "RECORDPRESENT") Then
                        queries.Add("UPDATE AttendanceRegister SET ExitTime = @ExitTime, ExitType = @Type, ExitMachineId = @MachineId, UpdatedBy = @CreatedBy, UpdatedOn = @CreatedOn " &
                            "WHERE ID IN (Select TOP 1 ID from AttendanceRegister WHERE Reference = @Reference and ReferenceId = @ReferenceId and DATEDIFF(day, AttDate, @AttDate)= 0 ORDER BY ID DESC)")
                    Else
                        queries.Add("INSERT INTO AttendanceRegister (Reference, ReferenceId, AttDate, ExitTime, ExitType, ExitMachineId, Present, CreatedBy, CreatedOn) " &
                            "VALUES (@Reference, @ReferenceId, @AttDate, @ExitTime, @Type, @MachineId, @Present, @CreatedBy, @CreatedOn)")
                    End If
                    ' The timings UPDATE has no TOP 1, so it closes every open same-day timings
                    ' row with this punch's time. Only when no row is open is an exit-only timings
                    ' row inserted.
                    If HasAttendanceRecord(referenceId, attDate, reference, "TIMINGS", "EXIT") Then
                        queries.Add("UPDATE AttendanceTimings SET ExitTime = @ExitTime, ExitType = @Type, ExitMachineId = @MachineId " &
                            "WHERE Reference = @Reference and ReferenceId = @ReferenceId and DATEDIFF(day, AttDate, @AttDate) = 0 and ExitTime IS NULL")
                    Else
                        queries.Add("INSERT INTO AttendanceTimings (Reference, ReferenceId, AttDate, ExitTime, ExitType, ExitMachineId, CreatedBy, CreatedOn) " &
                            "VALUES (@Reference, @ReferenceId, @AttDate, @ExitTime, @Type, @MachineId, @CreatedBy, @CreatedOn)")
                    End If
                Case "ENTRY-EXIT"
                    ' The day's first punch is its entry; later punches close the open interval or
                    ' open a new one, and the register keeps the latest exit.
                    If Not HasAttendanceRecord(referenceId, attDate, reference, "REGISTER", "ENTRY-EXIT") Then
                        queries.Add("INSERT INTO AttendanceRegister (Reference, ReferenceId, AttDate, EntryTime, EntryType, EntryMachineId, Present, CreatedBy, CreatedOn) " &
                            "VALUES (@Reference, @ReferenceId, @AttDate, @EntryTime, @Type, @MachineId, @Present, @CreatedBy, @CreatedOn)")
                        queries.Add("INSERT INTO AttendanceTimings (Reference, ReferenceId, AttDate, EntryTime, EntryType, EntryMachineId, CreatedBy, CreatedOn) " &
                            "VALUES (@Reference, @ReferenceId, @AttDate, @EntryTime, @Type, @MachineId, @CreatedBy, @CreatedOn)")
                    ElseIf HasAttendanceRecord(referenceId, attDate, reference, "TIMINGS", "ENTRY-EXIT") Then
                        queries.Add("UPDATE AttendanceTimings SET ExitTime = @ExitTime, ExitType = @Type, ExitMachineId = @MachineId " &
                            "WHERE Reference = @Reference and ReferenceId = @ReferenceId and DATEDIFF(day, AttDate, @AttDate) = 0 and ExitTime IS NULL")
                        queries.Add("UPDATE AttendanceRegister SET ExitTime = @ExitTime, ExitType = @Type, ExitMachineId = @MachineId, UpdatedBy = @CreatedBy, UpdatedOn = @CreatedOn " &
                            "WHERE Reference = @Reference and ReferenceId = @ReferenceId and DateDiff(day, AttDate, @AttDate) = 0")
                    Else
                        queries.Add("INSERT INTO AttendanceTimings (Reference, ReferenceId, AttDate, EntryTime, EntryType, EntryMachineId, CreatedBy, CreatedOn) " &
                            "VALUES (@Reference, @ReferenceId, @AttDate, @EntryTime, @Type, @MachineId, @CreatedBy, @CreatedOn)")
                        queries.Add("UPDATE AttendanceRegister SET ExitTime = @ExitTime, ExitType = @Type, ExitMachineId = @MachineId, UpdatedBy = @CreatedBy, UpdatedOn = @CreatedOn " &
                            "WHERE Reference = @Reference and ReferenceId = @ReferenceId and DateDiff(day, AttDate, @AttDate) = 0 and ExitTime IS NULL")
                    End If
            End Select

            ' Each punch commits before the next is examined, so the HasAttendanceRecord checks on
            ' the shared connection see the rows written for earlier punches of the same day. The
            ' mode logic above depends on this order.
            Using conn As New SqlCeConnection(sCon)
                conn.Open()
                Dim transaction As SqlCeTransaction = conn.BeginTransaction()
                Try
                    For Each query As String In queries
                        Using cmd As New SqlCeCommand(query, conn)
                            cmd.Transaction = transaction
                            ' Every command gets the full parameter set even when its SQL uses
                            ' only some of them, and @EntryTime and @ExitTime both carry this
                            ' punch's time text.
                            With cmd.Parameters
                                .AddWithValue("@Reference", reference)
                                .AddWithValue("@ReferenceId", referenceId)
                                .AddWithValue("@AttDate", attDate)
                                .AddWithValue("@Present", True)
                                .AddWithValue("@EntryTime", punch.Item3)
                                .AddWithValue("@ExitTime", punch.Item3)
                                .AddWithValue("@MachineId", "1")
                                .AddWithValue("@Type", "Automated Device")
                                .AddWithValue("@CreatedBy", Defaults.CompanyName)
                                .Add("@CreatedOn", SqlDbType.DateTime).Value = Now
                            End With
                            cmd.ExecuteNonQuery()
                        End Using
                    Next
                    transaction.Commit(CommitMode.Immediate)
                Catch ex As Exception
                    transaction.Rollback()
                    con.Close()
                    DatabaseLogging.LogEvent(ex.ToString.Substring(0, Math.Min(250, ex.ToString.Length)), "Error", "Biometric Attendance Download")
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End Try
            End Using
        Next
        con.Close()
        ' As in the automatic sync, the device log is cleared only once every punch is stored.
        If objzkeeper.ClearGLog(1) Then objzkeeper.RefreshData(1)

        DatabaseLogging.LogEvent(String.Format("Attendance downloaded successfully, DeviceId {0}", "1"), "User", "Biometric Attendance Download")
        ' punches.Count counts every record read from the device, including those skipped because
        ' no employee matched.
        MessageBox.Show(String.Format("{0} attendance record(s) downloaded successfully!!", punches.Count), "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

    ''' <summary>
    ''' Looks up the EmpId of a non-deleted employee by BiometricID on the shared connection, which
    ''' the caller must already have opened. Only the "EMPLOYEE" reference builds a query. The
    ''' result is "" when no row matches or when EmpId is null.
    ''' </summary>
    Public Function GetEmployeeId(ByVal biometricId As String, ByVal reference As String) As String
        Dim query As String = String.Empty

        If reference = "EMPLOYEE" Then
            query = "Select EmpId from EmployeeRegister where BiometricID = @ID and Deleted = 0"
        End If

        Dim cmd As New SqlCeCommand(query, con)
        cmd.Parameters.AddWithValue("ID", biometricId)
        Dim drrecord As SqlCeDataReader = cmd.ExecuteReader

        If drrecord.Read = True Then
            If reference = "EMPLOYEE" Then
                If drrecord.Item("EmpId") IsNot DBNull.Value Then
                    biometricId = drrecord.Item("EmpId").ToString
                    drrecord.Close()
                    Return biometricId
                End If
                biometricId = ""
            End If
        Else
            biometricId = ""
        End If

        drrecord.Close()
        Return biometricId
    End Function

    Public Function HasAttendanceRecord(ByVal referenceId As String, ByVal attDate As DateTime, ByVal reference As String, ByVal table As String, ByVal mode As String) As Boolean
        Dim query As String = String.Empty

        If table = "REGISTER" And mode = "RECORDPRESENT" Then
            query = "Select Id from AttendanceRegister where Reference = @Reference and ReferenceId = @ReferenceId and DATEDIFF(day, AttDate, @AttDate)= 0"
        End If
        ' REGISTER with ENTRY finds only exit-only rows: rows with no entry yet but an exit
        ' recorded.
        If table = "REGISTER" And mode = "ENTRY" Then
            query = "Select Id from AttendanceRegister where Reference = @Reference and ReferenceId = @ReferenceId and DATEDIFF(day, AttDate, @AttDate)= 0 and EntryTime IS NULL and Not ExitTime IS NULL"
        End If
        If table = "TIMINGS" And mode = "ENTRY" Then
            query = "Select Id from AttendanceTimings where Reference = @Reference and ReferenceId = @ReferenceId and DATEDIFF(day, AttDate, @AttDate)= 0 and EntryTime IS NULL"
        End If
        If table = "REGISTER" And mode = "EXIT" Then
            query = "Select Id from AttendanceRegister where Reference = @Reference and ReferenceId = @ReferenceId and DATEDIFF(day, AttDate, @AttDate)= 0 and ExitTime IS NULL"
        End If
        If table = "TIMINGS" And mode = "EXIT" Then
            query = "Select Id from AttendanceTimings where Reference = @Reference and ReferenceId = @ReferenceId and DATEDIFF(day, AttDate, @AttDate)= 0 and ExitTime IS NULL"
        End If
        ' REGISTER with ENTRY-EXIT is the same test as RECORDPRESENT (any row that day), and
        ' TIMINGS with ENTRY-EXIT below is the same as TIMINGS with EXIT (an open interval).
        If table = "REGISTER" And mode = "ENTRY-EXIT" Then
            query = "Select Id from AttendanceRegister where Reference = @Reference and ReferenceId = @ReferenceId and DATEDIFF(day, AttDate, @AttDate)= 0"
        End If
        If table = "TIMINGS" And mode = "ENTRY-EXIT" Then
            query = "Select Id from AttendanceTimings where Reference = @Reference and ReferenceId = @ReferenceId and DATEDIFF(day, AttDate, @AttDate)= 0 and ExitTime IS NULL"
        End If

        Dim cmd As New SqlCeCommand(query, con)
        cmd.Parameters.AddWithValue("Reference", reference)
        cmd.Parameters.AddWithValue("ReferenceId", referenceId)
        cmd.Parameters.AddWithValue("AttDate", attDate)
        Dim drrecord As SqlCeDataReader = cmd.ExecuteReader

        If drrecord.Read = True Then
            drrecord.Close()
            Return True
        Else
            drrecord.Close()
            Return False
        End If
    End Function

    ''' <summary>
    ''' Returns "2" when a non-deleted employee has this BiometricID and "0" otherwise, and the
    ''' download skips everything but "2". It uses the same query as GetEmployeeId but only tests
    ''' whether a row exists.
    ''' </summary>
    Private Function GetEmployeeStatus(ByVal biometricId As String) As String
        Dim query As String = "select EmpId from EmployeeRegister where BiometricID = @ID and Deleted = 0"
        Dim cmd As New SqlCeCommand(query, con)
        cmd.Parameters.AddWithValue("ID", biometricId)
        Dim drrecord As SqlCeDataReader = cmd.ExecuteReader

        If drrecord.Read = True Then
            drrecord.Close()
            Return "2"
        Else
            drrecord.Close()
            Return "0"
        End If
    End Function

    Private Sub btncleardevicedata_Click(sender As Object, e As EventArgs) Handles ClearLogsButton.Click
        While (bIsConnected = False)
            MessageBox.Show("Please Connect Device First Through Command Center!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End While

        If MessageBox.Show("Are you sure to delete all attendance and general log data from biometric device?" & Environment.NewLine & Environment.NewLine & "Warning : You won't be able to undo this change.", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then Exit Sub

        Dim iError As Integer

        ' The result of ClearAdministrators is not checked. The two ClearData calls must both
        ' succeed, and AndAlso skips the second when the first fails.
        objzkeeper.ClearAdministrators(0)

        If objzkeeper.ClearData(1, 1) AndAlso objzkeeper.ClearData(1, 4) Then
            ' On success, identification is restarted, the SDK data refreshed, and the registered
            ' users label read again through GetLogCount.
            objzkeeper.StartIdentify()
            objzkeeper.RefreshData(1)

            GetLogCount()

            Dim resp As DialogResult = MessageBox.Show("Device Log Data Deleted Successfully!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Else
            objzkeeper.GetLastError(iError)
            MessageBox.Show(String.Format("Operation Failed, ErrorCode = {0}!!", iError.ToString), "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If
    End Sub

    Private Sub btnuserdata_Click(sender As Object, e As EventArgs) Handles GetUsersButton.Click
        While (bIsConnected = False)
            Dim resp As DialogResult = MessageBox.Show("Please Connect Device First Through Command Center!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End While

        ' Clear drops the rows but keeps the columns added at load.
        UsersTable.Clear()

        Dim Password As String = ""
        Dim Privilege As Integer
        Dim Enabled As Boolean
        Dim tmpStrID As String = String.Empty
        Dim tmpStrName As String = ""

        ' The device is disabled around the user read and re-enabled once the loop ends.
        objzkeeper.EnableDevice(1, False) 'Disable the device

        Cursor = Cursors.WaitCursor

        objzkeeper.ReadAllUserID(1)

        ' Each call fills the ByRef variables with the next user until it returns False. Privilege
        ' and Enabled are stored as text because every UsersTable column is a String, and Password
        ' is read but not stored.
        While objzkeeper.SSR_GetAllUserInfo(1, tmpStrID, tmpStrName, Password, Privilege, Enabled)

            UsersTable.Rows.Add(tmpStrID, tmpStrName, Privilege, Enabled)

        End While

        objzkeeper.EnableDevice(1, True) 'Enable the device

        Cursor = Cursors.Default


        ' An empty result hides the grid and shows the no-records image instead of an empty grid.
        If UsersTable.Rows.Count <= 0 Then

            UsersGrid.Visible = False
            NoRecordsImage.Visible = True

        Else

            NoRecordsImage.Visible = False
            UsersGrid.Visible = True
            UsersGrid.DataSource = UsersTable
            UsersGrid.ClearSelection()

        End If
    End Sub

    ''' <summary>
    ''' Must run once before any Rows.Add, so Load calls it first. A second call would throw,
    ''' because a DataTable rejects duplicate column names.
    ''' </summary>
    Private Sub Addcolumn()

        UsersTable.Columns.Add("Id", GetType(String))
        UsersTable.Columns.Add("Name", GetType(String))
        UsersTable.Columns.Add("Privilege", GetType(String))
        UsersTable.Columns.Add("Enabled", GetType(String))

    End Sub

    ''' <summary>
    ''' Escape returns focus to the dashboard form before closing this one, and marks the key as
    ''' handled.
    ''' </summary>
    Private Sub frmbiometricmanager_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            My.Forms.DashboardForm.Focus()
            Me.Close()
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Only typed keys are filtered here; Char.IsControl lets Backspace through.
    ''' </summary>
    Private Sub txtport_KeyPress(sender As Object, e As KeyPressEventArgs) Handles PortTextBox.KeyPress
        If Not Char.IsNumber(e.KeyChar) AndAlso Not Char.IsControl(e.KeyChar) Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Allows digits, dots and control keys only. The address format is not checked here;
    ''' IsHostReachable's parse rejects malformed addresses when connecting.
    ''' </summary>
    Private Sub txtip_KeyPress(sender As Object, e As KeyPressEventArgs) Handles IpTextBox.KeyPress
        If Not Char.IsNumber(e.KeyChar) AndAlso Not Char.IsControl(e.KeyChar) AndAlso CStr(e.KeyChar) <> "." Then
            e.Handled = True
        End If
    End Sub

End Class
