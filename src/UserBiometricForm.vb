' Runs a Windows Forms screen that manages one employee's fingerprint account on biometric device
' 1 and keeps a copy of the fingerprint template in a local SQL Server Compact database. Load
' takes the employee key handed over by DashboardForm, reads the device address from
' BiometricSetup and the BiometricId from EmployeeRegister, then starts ConnectTimer so that
' connecting happens after the form is on screen. Every device action checks bDvc1Connected and
' pings the device first, then calls the SDK and redraws the buttons through
' CheckUserBiometricStatus. Enrollment shows a countdown on CancelTimer and, on success, copies
' the device template into BiometricTemplates. That stored template is what Enable and the upload
' link write back to the device.
Imports System.Data.SqlServerCe

Public Class UserBiometricForm
    ''' <summary>
    ''' SDK object for the single device this form talks to; every device call below passes machine
    ''' number 1.
    ''' </summary>
    Public Device As zkemkeeper.CZKEM = New zkemkeeper.CZKEMClass()
    ''' <summary>
    ''' Set to True only in ConnectBiometricDevice after a successful Connect_Net, and read as the
    ''' "connected" gate by every device action.
    ''' </summary>
    Dim bDvc1Connected As Boolean = False

    Dim cnstr As String = BillingData.GetConnectionString()
    ''' <summary>
    ''' Shared connection that each query method opens and closes around its own reader, so it must
    ''' be closed again before any other method calls Open.
    ''' </summary>
    Dim cn As New SqlCeConnection(cnstr)

    ''' <summary>
    ''' Holds the document type from DashboardForm, and LoadBiometricDetails builds its query only
    ''' for "EMPLOYEE".
    ''' </summary>
    Dim myeid As String = String.Empty
    ''' <summary>
    ''' Holds the document number from DashboardForm, which is used as the EmpId key and also as the
    ''' name sent to the device and shown in NameLabel.
    ''' </summary>
    Dim myename As String = String.Empty
    Dim myebiometricName As String = String.Empty
    ''' <summary>
    ''' Device-side user number for this employee, read from EmployeeRegister.BiometricId and passed
    ''' to every SDK call and template query.
    ''' </summary>
    Dim myebiometricId As String = String.Empty
    Dim Dvc1IP As String = String.Empty
    Dim Dvc1Port As String = String.Empty
    ''' <summary>
    ''' Loaded from BiometricSetup.Active, and ConnectBiometricDevice refuses to connect while it is
    ''' False.
    ''' </summary>
    Dim deviceTcpActive As Boolean = False
    ''' <summary>
    ''' Countdown value for CancelTimer, which ShowStatusAndWait resets to 10 before each
    ''' enrollment, so this starting value does not set the countdown length.
    ''' </summary>
    Dim timercntr As Integer = 15

    Private Sub UserBiometricForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' ICON SETUP
        Me.Icon = Icon.ExtractAssociatedIcon(Application.ExecutablePath)

        ' CHECK FOR USER BIOMETRIC DETAILS
        If My.Forms.DashboardForm.DocumentType <> String.Empty And My.Forms.DashboardForm.DocumentNumber <> String.Empty Then
            ' DashboardForm passes data through two shared properties, and both must be non-empty
            ' for the form to load anything.
            myeid = My.Forms.DashboardForm.DocumentType
            myename = My.Forms.DashboardForm.DocumentNumber
            ' The handoff values are cleared right after reading, so opening this form again
            ' without DashboardForm setting them takes the Else branch and closes it.
            My.Forms.DashboardForm.DocumentType = String.Empty
            My.Forms.DashboardForm.DocumentNumber = String.Empty

            ' LOAD BIOMETRIC SETUP
            LoadBiometricSetup()

            ' LOAD BIOMETRIC DETAILS
            LoadBiometricDetails(myeid, myename)

            ' Builds a title such as "Asha (E01) - Biometric Command Center" from the device name
            ' and the employee key.
            Me.Text = myebiometricName & " (" & myename + ") - Biometric Command Center"
        Else
            ' PREVENT DIRECT LOAD
            Me.Close()
        End If

        ' INITIAL CONTROL STATUS
        CreateButton.Visible = False
        ' All action buttons stay hidden until ConnectTimer_Tick has tried to connect, so nothing
        ' can be clicked before the device state is known.
        DoorButton.Visible = False
        DisableButton.Visible = False
        DeleteButton.Visible = False

        ' CONNECTING LABEL
        ConnectingLabel.Visible = True
        ' Connecting is deferred to the timer so the ConnectingLabel can paint before the blocking
        ' ping and connect calls run.
        ConnectTimer.Enabled = True
    End Sub

    ''' <summary>
    ''' Looks up the employee row by key and fills myebiometricName and myebiometricId. If the row
    ''' has no BiometricId, it closes the connection and the form, because every device call needs
    ''' that id. If no row is found, both fields keep their empty defaults.
    ''' </summary>
    Private Sub LoadBiometricDetails(dtype As String, id As String)
        cn.Open()

        Using ciucmd As New SqlCeCommand
            With ciucmd
                .Connection = cn
                .CommandType = CommandType.Text
                ' Only the "EMPLOYEE" document type sets a query here.
                If dtype = "EMPLOYEE" Then
                    .CommandText = "Select EmpName, BiometricId from EmployeeRegister where EmpId = @Id"
                End If
                .Parameters.AddWithValue("Id", id)
            End With

            ' At most one row is read, so if EmpId has duplicates only the first returned row is
            ' used.
            Using rd As SqlCeDataReader = ciucmd.ExecuteReader
                If rd.Read = True Then
                    If dtype = "EMPLOYEE" Then
                        If (rd.Item("EmpName") Is DBNull.Value) = False Then myebiometricName = rd.Item("EmpName").ToString

                        If (rd.Item("BiometricId") Is DBNull.Value) = False Then
                            myebiometricId = rd.Item("BiometricId").ToString
                            IdLabel.Text = myebiometricId
                            NameLabel.Text = myename
                        Else
                            ' The connection is closed before Me.Close because the Exit Sub below
                            ' skips the Close at the end of the method.
                            If cn.State = ConnectionState.Open Then cn.Close()
                            Me.Close()

                            Exit Sub
                        End If
                    End If
                End If
            End Using
        End Using

        If cn.State = ConnectionState.Open Then cn.Close()
    End Sub

    ''' <summary>
    ''' Shows the unlock message only when it receives event number 4, and does nothing for any
    ''' other value.
    ''' </summary>
    Private Sub DoorAccess(dno As Integer)
        If dno = 4 Then
            ShowStatus("Door Unlocked!!", False)
        End If
    End Sub

    ''' <summary>
    ''' Handles an enrollment result code. A negative code removes whatever was stored and redraws
    ''' the buttons. Otherwise it reads back finger 0's template to confirm it exists, and removes
    ''' the user's enroll data when the read-back flag is below 1 or the read fails with error 0.
    ''' </summary>
    Private Sub EnrollFinger(ByVal dreturn As Integer)
        If dreturn < 0 Then
            DeleteTemplate()
            CheckUserBiometricStatus()
            ShowStatus("Fingerprint quality is poor!! Try registration again...", False)
        Else
            ' The SDK takes the user number as a string, so the stored BiometricId is passed
            ' unchanged.
            Dim dwEnrollNumber As String = myebiometricId
            Dim iFlag As Integer
            Dim iTmpData As Byte, iTmpLength As Integer
            Dim idwErrorCode As Integer

            ' The template buffer here is a single Byte, so only the return value and iFlag are
            ' used to decide the outcome, never the data itself.
            If Device.SSR_GetUserTmp(1, dwEnrollNumber, iFlag, iTmpData, iTmpLength) = True Then
                If iFlag < 1 Then
                    DeleteTemplate()
                    ShowStatus("Fingerprint registration failed!! Try registration again...", False)
                End If
                Exit Sub
            Else
                ShowStatus("Fingerprint registration failed!! Try registration again...", False)
                Device.GetLastError(idwErrorCode)
                ' Error code 0 alongside a failed read is taken to mean the template is simply
                ' absent, so the partly created enroll data is removed. Any other code is shown to
                ' the user instead.
                If idwErrorCode = 0 Then
                    If Device.SSR_DeleteEnrollData(1, myebiometricId, 12) = True Then
                        ShowStatus("Fingerprint registration failed!! Try registration again...", False)
                    End If
                Else
                    MessageBox.Show(String.Format("Operation Failed, ErrorCode = {0}!!", idwErrorCode.ToString), "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Removes this user's enroll data from the device, and shows a prompt instead when no
    ''' connection has been made.
    ''' </summary>
    Private Sub DeleteTemplate()
        If bDvc1Connected = False Then
            MessageBox.Show("Please Connect Device First!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        ' The result is ignored, and callers redraw the buttons themselves afterwards through
        ' CheckUserBiometricStatus.
        Device.SSR_DeleteEnrollData(1, myebiometricId, 12)
    End Sub

    ''' <summary>
    ''' Handles the end of an enrollment. Result 0 means success: the device returns to identify
    ''' mode, the buttons are redrawn, the countdown is stopped, and the new template is saved to
    ''' the database. Any other result deletes the half-made account.
    ''' </summary>
    Private Sub EnrollFinger1(ByVal dwEnrollNumber As Integer, ByVal dwFingerIndex As Integer, ByVal dwActionResult As Integer, ByVal dwTemplateLength As Integer)
        If dwActionResult = 0 Then
            ' StartIdentify and RefreshData return the device to normal verification with its data
            ' reloaded, after StartEnrollEx took it out of that mode.
            Device.StartIdentify()
            Device.RefreshData(1)

            CheckUserBiometricStatus()

            ' Stopping CancelTimer here keeps its last tick from calling CancelOperation on an
            ' enrollment that has already finished.
            CancelTimer.Enabled = False
            ' The upload link is hidden because the device now holds a template of its own.
            UploadLink.Visible = False

            ShowStatus("User biometric created successfuly on Device!!", True)

            ' This runs last, after the device has been refreshed, so the template read back is
            ' the one just enrolled.
            GetAndSaveBiometricTemplate()
        Else
            If Device.SSR_DeleteEnrollData(1, myebiometricId, 12) = True Then
                ShowStatus("Fingerprint registration failed!! Try registration again...", False)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Reads the device's access-control function setting. A value of 0 greys out the door button,
    ''' and any other value enables it.
    ''' </summary>
    Private Sub CheckACFunStatus()
        If bDvc1Connected = False Then
            MessageBox.Show("Please Connect Device First!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            ' Without a connection the form closes, since none of its actions can work.
            Me.Close()
            Exit Sub
        End If

        Dim dAcf As Integer

        ' dAcf is filled through the SDK's ByRef argument and is only valid when the call returns
        ' True.
        If Device.GetACFun(dAcf) = True Then
            If dAcf = 0 Then
                DoorButton.Enabled = False
                DoorButton.BackColor = Color.Silver
            Else
                DoorButton.Enabled = True
                DoorButton.BackColor = Color.FromArgb(&H19, &H76, &HD2)
            End If
        Else
            Dim idwErrorCode As Integer

            Device.GetLastError(idwErrorCode)
            MessageBox.Show(String.Format("Operation Failed, ErrorCode = {0}!!", idwErrorCode.ToString), "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If
    End Sub

    ''' <summary>
    ''' Redraws the Create, Delete, Disable and Door buttons from the device's view of this user. It
    ''' is called after every change so the buttons match the device and never rely on what the form
    ''' assumes.
    ''' </summary>
    Private Sub CheckUserBiometricStatus()
        If bDvc1Connected = False Then
            MessageBox.Show("Please Connect Device First!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Me.Close()
            Exit Sub
        End If

        Dim lenable As Boolean

        ' A True result means the user number exists on the device, and lenable is then set to
        ' whether that account is enabled.
        If Device.SSR_GetUserInfo(1, myebiometricId, "", "", 0, lenable) = True Then
            CreateButton.Enabled = False
            CreateButton.BackColor = Color.Silver

            DeleteButton.Enabled = True
            DeleteButton.BackColor = Color.Red

            ' The Disable button doubles as a toggle: its Text records the state, and
            ' DisableButton_Click branches on that Text.
            If lenable = True Then
                DisableButton.Enabled = True
                DisableButton.BackColor = Color.FromArgb(&H19, &H76, &HD2)
                DisableButton.Text = "Disable Biometric"
                DisableButton.Image = ImageResources.IconUnchecked24
            Else
                DisableButton.Enabled = True
                DisableButton.BackColor = Color.FromArgb(&H19, &H76, &HD2)
                DisableButton.Text = "Enable Biometric"
                DisableButton.Image = ImageResources.IconTickBox24
            End If
        Else
            Dim idwErrorCode As Integer
            Device.GetLastError(idwErrorCode)

            ' Error 0 after a failed lookup means the user is not on the device, so only Create is
            ' offered. Any other code leaves the buttons as they were and reports the code.
            If idwErrorCode = 0 Then
                CreateButton.Enabled = True
                CreateButton.BackColor = Color.FromArgb(&H19, &H76, &HD2)

                DeleteButton.Enabled = False
                DeleteButton.BackColor = Color.Silver

                DisableButton.Enabled = False
                DisableButton.BackColor = Color.Silver

                DoorButton.Enabled = False
                DoorButton.BackColor = Color.Silver
            Else
                MessageBox.Show(String.Format("Operation Failed, ErrorCode = {0}!!", idwErrorCode.ToString), "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Copies finger 0's template from the device into BiometricTemplates for device "1". It first
    ''' probes for an existing row to choose UPDATE or INSERT, then writes inside a transaction.
    ''' Nothing happens when not connected, when the read fails, or when the template length is 0.
    ''' </summary>
    Private Sub GetAndSaveBiometricTemplate()
        If bDvc1Connected = True Then
            Dim sdwEnrollNumber As String = myebiometricId
            Dim idwFingerIndex As Integer = 0
            Dim sTmpData As String = ""
            Dim iTmpLength As Integer = 0

            If Device.SSR_GetUserTmpStr(1, sdwEnrollNumber, idwFingerIndex, sTmpData, iTmpLength) = True Then
                ' A zero length means the device returned no template, so no empty row is written.
                If iTmpLength > 0 Then
                    Dim cqry As String = String.Empty
                    cn.Open()

                    ' This probe only decides between UPDATE and INSERT, so it keeps at most one
                    ' row per device and user as long as the table had none duplicated.
                    Dim idqry As String = "Select Id from BiometricTemplates where DeviceId = @DeviceId and BiometricId = @Id"
                    Dim cmd As New SqlCeCommand(idqry, cn)
                    cmd.Parameters.AddWithValue("DeviceId", "1")
                    cmd.Parameters.AddWithValue("Id", myebiometricId)
                    Dim readqry As SqlCeDataReader = cmd.ExecuteReader

                    If readqry.Read = True Then
                        cqry += "UPDATE BiometricTemplates SET Template = @Template "
                        cqry += "WHERE DeviceId = @DeviceId and BiometricId = @BiometricId"
                    Else
                        cqry += "INSERT INTO BiometricTemplates (BiometricId, DeviceId, Template) "
                        cqry += "VALUES (@BiometricId, @DeviceId, @Template)"
                    End If
                    ' The reader and the shared connection are closed before the save, which opens
                    ' its own connection.
                    readqry.Close()
                    cn.Close()

                    ' SAVE USER  BIOMETRIC TEMPLATE IN DATABASE
                    Using cn As New SqlCeConnection(cnstr)
                        ' This local cn hides the shared field inside the Using block, so the
                        ' write runs on a connection that is disposed at End Using.
                        cn.Open()
                        Dim sqlTransaction As SqlCeTransaction = cn.BeginTransaction

                        Using savecmd As New SqlCeCommand()
                            savecmd.Transaction = sqlTransaction
                            savecmd.Connection = cn
                            savecmd.CommandType = CommandType.Text
                            savecmd.CommandText = cqry

                            With savecmd
                                ' Both query texts use the same three parameter names, so one
                                ' parameter set serves UPDATE and INSERT alike.
                                .Parameters.AddWithValue("@DeviceId", "1")
                                .Parameters.AddWithValue("@BiometricId", myebiometricId)
                                .Parameters.AddWithValue("@Template", sTmpData)
                            End With

                            Try
                                savecmd.ExecuteNonQuery()

                                ' CommitMode.Immediate flushes the change to the database file at
                                ' commit and does not defer it.
                                sqlTransaction.Commit(CommitMode.Immediate)

                            Catch ex As Exception
                                ' A failed save is rolled back, and the user is shown a message. The
                                ' device account stays in place without a database copy.
                                Try
                                    ' A failing Rollback is swallowed, so the message below still
                                    ' reports the original save error.
                                    sqlTransaction.Rollback()

                                Catch ex2 As Exception

                                End Try
                                MessageBox.Show(String.Format("Fingerprint template could not be saved in database!!" + Environment.NewLine + Environment.NewLine + "{0}", ex.Message), "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                            End Try
                        End Using
                    End Using
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Checks that the address answers a single ping within 120 ms. Only an IP literal works: a
    ''' host name makes IPAddress.Parse throw, and that is caught as False.
    ''' </summary>
    Public Shared Function IsDeviceReachable(ByVal nameOrAddress As String) As Boolean
        Try
            Dim ipAddress As System.Net.IPAddress = System.Net.IPAddress.Parse(nameOrAddress)
            Using pingSender As System.Net.NetworkInformation.Ping = New System.Net.NetworkInformation.Ping()
                Dim options As System.Net.NetworkInformation.PingOptions = New System.Net.NetworkInformation.PingOptions()

                ' DontFragment stops the small probe from being split on the way to the device.
                options.DontFragment = True

                ' The payload is 32 ASCII bytes, one per character.
                Dim data As String = "aaaaaaaaaaaaaaaaaaaaaaaaaaaaaaaa"
                Dim buffer As Byte() = System.Text.Encoding.ASCII.GetBytes(data)
                Dim timeout As Integer = 120
                Dim reply As System.Net.NetworkInformation.PingReply = pingSender.Send(ipAddress, timeout, buffer, options)

                If reply.Status = System.Net.NetworkInformation.IPStatus.Success Then
                    Return True
                Else
                    Return False
                End If
            End Using

        Catch ex As Exception
            ' Any exception, including a malformed address or a ping failure, counts as
            ' unreachable, so callers only ever see True or False.
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Loads the address, port and Active flag for device "1" into the form fields. If there is no
    ''' setup row, it tells the user where to configure one and closes the form.
    ''' </summary>
    Private Sub LoadBiometricSetup()
        cn.Open()

        Dim Qry As String = "select DeviceIP, DevicePort, Active from BiometricSetup where DeviceId = '1'"
        Dim cmd As New SqlCeCommand(Qry, cn)
        Dim rd As SqlCeDataReader = cmd.ExecuteReader
        If rd.Read Then
            ' NULL columns leave the fields at their defaults, so an empty Dvc1IP later fails the
            ' ping check.
            If (rd.Item("DeviceIP") Is DBNull.Value) = False Then Dvc1IP = rd.Item("DeviceIP").ToString
            If (rd.Item("DevicePort") Is DBNull.Value) = False Then Dvc1Port = rd.Item("DevicePort").ToString()
            If (rd.Item("Active") Is DBNull.Value) = False Then
                ' CBool accepts the column's bit or numeric value, so any nonzero value counts as
                ' active.
                If CBool(rd.Item("Active")) = True Then
                    deviceTcpActive = True
                Else
                    deviceTcpActive = False
                End If
            End If
        Else
            ' Me.Close does not stop this method, so execution continues to the Close calls after
            ' End If, which run again on objects already closed.
            rd.Close()
            cn.Close()

            MessageBox.Show("No Biometric Device Setup Found!!" + Environment.NewLine + Environment.NewLine + "Tip : Setup biometric device through Settings >> Biometric Management", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Me.Close()
        End If
        rd.Close()
        cn.Close()
    End Sub

    ''' <summary>
    ''' Connects device 1 at the saved address and port, then reads this user's account and the
    ''' door function from it so the buttons show what the device allows. The buttons check
    ''' bDvc1Connected, so a failed connect leaves them asking for a connection.
    ''' </summary>
    Private Sub ConnectBiometricDevice()
        ' Connection is attempted only for an active setup that answers a ping, so an unreachable
        ' device fails fast instead of waiting on Connect_Net.
        If deviceTcpActive = False Then
            MessageBox.Show("First Make Device Active Through Device Setup!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        If IsDeviceReachable(Dvc1IP) = False Then
            MessageBox.Show(String.Format("Device not responding at {0}, {1}!!", Dvc1IP, Dvc1Port), "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        ' Val reads the leading digits of the port text, so "5000" becomes 5000, "5000x" also
        ' becomes 5000, and an empty port becomes 0.
        If Device.Connect_Net(Dvc1IP, CInt(Val(Dvc1Port))) = True Then
            bDvc1Connected = True
            ' Button state is read from the device straight after connecting, and CheckACFunStatus
            ' runs second so its door decision comes after the user check, which disables the door
            ' when there is no account.
            CheckUserBiometricStatus()
            CheckACFunStatus()
        Else
            Dim idwErrorCode As Integer
            Device.GetLastError(idwErrorCode)
            MessageBox.Show(String.Format("Unable to connect the device, ErrorCode = {0}!!", idwErrorCode.ToString), "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If
    End Sub

    Private Sub UserBiometricForm_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
        ' DoEvents lets the form finish painting once it is first shown.
        My.Application.DoEvents()
    End Sub


    ''' <summary>
    ''' Creates the user account on the device and starts enrolling finger 0, then shows a countdown
    ''' while the user presents a finger three times. Each step's SDK error code is reported if it
    ''' fails.
    ''' </summary>
    Private Sub CreateButton_Click(sender As Object, e As EventArgs) Handles CreateButton.Click
        If bDvc1Connected = False Then
            MessageBox.Show("Please Connect Device First!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        ' Every action re-pings before talking to the device, because bDvc1Connected stays True
        ' even if the device drops off the network.
        If IsDeviceReachable(Dvc1IP) = False Then
            MessageBox.Show(String.Format("Device not responding at {0}, {1}!!", Dvc1IP, Dvc1Port), "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        Me.Cursor = Cursors.WaitCursor

        Dim bCreate = True
        Dim idwErrorCode As Integer

        ' bCreate is passed as the enabled flag, so the new account starts enabled, and myename,
        ' the employee key, is stored as its name.
        If Device.SSR_SetUserInfo(1, myebiometricId, myename, "", 0, bCreate) = True Then
            If Device.StartEnrollEx(myebiometricId, 0, 0) = True Then
                ' StartIdentify is called straight after StartEnrollEx, matching the sequence this
                ' form uses to put the device into its enrollment flow.
                Device.StartIdentify()

                ' This starts CancelTimer, which cancels the enrollment if no success result stops
                ' the timer first.
                ShowStatusAndWait("Ask user to put finger on Device ..... 3 times", True)
                Me.Cursor = Cursors.Default
            Else
                Me.Cursor = Cursors.Default
                Device.GetLastError(idwErrorCode)
                MessageBox.Show(String.Format("Operation Failed, ErrorCode = {0}!!", idwErrorCode.ToString), "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If
        Else
            Me.Cursor = Cursors.Default
            Device.GetLastError(idwErrorCode)
            MessageBox.Show(String.Format("Operation Failed, ErrorCode = {0}!!", idwErrorCode.ToString), "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If
    End Sub

    ''' <summary>
    ''' Toggles the device account between enabled and disabled, choosing the direction from the
    ''' button's Text. Disabling also deletes finger 0's template from the device. Enabling writes
    ''' back the copy stored in BiometricTemplates, so re-enabling depends on
    ''' GetAndSaveBiometricTemplate having run earlier.
    ''' </summary>
    Private Sub DisableButton_Click(sender As Object, e As EventArgs) Handles DisableButton.Click
        If bDvc1Connected = False Then
            MessageBox.Show("Please Connect Device First!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        If IsDeviceReachable(Dvc1IP) = False Then
            MessageBox.Show(String.Format("Device not responding at {0}, {1}!!", Dvc1IP, Dvc1Port), "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        ' MessageBoxDefaultButton.Button2 makes "No" the default, so pressing Enter cancels the
        ' change.
        If DisableButton.Text = "Enable Biometric" Then
            If MessageBox.Show(String.Format("Are you sure to enable '{0}' biometric account on device?" + Environment.NewLine + Environment.NewLine + "Warning : User may gain access if access control is implemented.", myebiometricName), "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
                Exit Sub
            End If
        Else
            If MessageBox.Show(String.Format("Are you sure to disable '{0}' biometric account on device?" + Environment.NewLine + Environment.NewLine + "Warning : User may loose access if access control is implemented.", myebiometricName), "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
                Exit Sub
            End If
        End If

        Dim idwErrorCode As Integer

        If DisableButton.Text = "Enable Biometric" Then
            If Device.SSR_EnableUser(1, myebiometricId, True) Then
                Dim vtempalete As String = "" : Dim vpassword As String = String.Empty

                cn.Open()
                ' If no row or a NULL template is found, vtempalete stays empty and an empty
                ' string is what gets uploaded.
                Dim Qry As String = "Select Template from BiometricTemplates where DeviceId = @DeviceId and BiometricId = @Id"
                Dim cmd As New SqlCeCommand(Qry, cn)
                cmd.Parameters.AddWithValue("DeviceId", "1")
                cmd.Parameters.AddWithValue("Id", myebiometricId)
                Dim rd As SqlCeDataReader = cmd.ExecuteReader
                If rd.Read Then
                    If (rd.Item("Template") Is DBNull.Value) = False Then vtempalete = rd.Item("Template").ToString
                End If
                rd.Close()
                cn.Close()

                ' Writes the stored template for finger index 0, and on success redraws the
                ' buttons from the device state.
                If Device.SetUserTmpExStr(1, myebiometricId, 0, 1, vtempalete) Then
                    Device.StartIdentify()
                    CheckUserBiometricStatus()
                    Me.Cursor = Cursors.Default

                    DisableButton.Text = "Disable Biometric"
                    DisableButton.Image = ImageResources.IconUnchecked24
                    ShowStatus("User Biometric Enabled Successfuly!!", True)
                Else
                    Me.Cursor = Cursors.Default
                    Device.GetLastError(idwErrorCode)
                    MessageBox.Show(String.Format("Operation Failed, ErrorCode = {0}!!", idwErrorCode.ToString), "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                End If
            Else
                Device.GetLastError(idwErrorCode)
                MessageBox.Show(String.Format("Operation Failed, ErrorCode = {0}!!", idwErrorCode.ToString), "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If
        Else
            ' The Text is checked again so that any label other than the two known ones leaves the
            ' device untouched.
            If DisableButton.Text = "Disable Biometric" Then
                If Device.SSR_EnableUser(1, myebiometricId, False) Then
                    ' The template is deleted only after the account is disabled, and the database
                    ' copy is kept so Enable can restore it.
                    If Device.DelUserTmp(1, myebiometricId, 0) Then
                        DisableButton.Text = "Enable Biometric"
                        DisableButton.Image = ImageResources.IconTickBox24
                        ShowStatus("User Biometric Disabled Successfuly!!", True)
                    Else
                        Device.GetLastError(idwErrorCode)
                        MessageBox.Show(String.Format("Operation Failed, ErrorCode = {0}!!", idwErrorCode.ToString), "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    End If
                Else
                    Device.GetLastError(idwErrorCode)
                    MessageBox.Show(String.Format("Operation Failed, ErrorCode = {0}!!", idwErrorCode.ToString), "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Deletes the user's enroll data from the device after a confirmation. The buttons are then
    ''' set to the no-account layout directly, without asking the device again.
    ''' </summary>
    Private Sub DeleteButton_Click(sender As Object, e As EventArgs) Handles DeleteButton.Click
        If bDvc1Connected = False Then
            MessageBox.Show("Please Connect Device 1 First!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        If IsDeviceReachable(Dvc1IP) = False Then
            MessageBox.Show(String.Format("Device not responding at {0}, {1}!!", Dvc1IP, Dvc1Port), "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        If MessageBox.Show(String.Format("Are you sure to delete '{0}' biometric account on device?" + Environment.NewLine + Environment.NewLine + "Warning : You won't be able to undo this change.", myebiometricName), "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If

        Dim idwErrorCode As Integer

        If Device.SSR_DeleteEnrollData(1, myebiometricId, 12) Then
            DeleteButton.BackColor = Color.Silver
            DeleteButton.Enabled = False

            DisableButton.BackColor = Color.Silver
            DisableButton.Enabled = False

            CreateButton.BackColor = Color.FromArgb(&H19, &H76, &HD2)
            CreateButton.Enabled = True

            DoorButton.BackColor = Color.Silver
            DoorButton.Enabled = False

            ' The upload link is shown so a template saved in the database can be restored later.
            ' This happens even if no saved row exists, and in that case the upload sends an empty
            ' template.
            UploadLink.Visible = True
            ShowStatus("User Biometric Deleted Successfuly!!", True)
        Else
            Device.GetLastError(idwErrorCode)
            MessageBox.Show(String.Format("Operation Failed, ErrorCode = {0}!!", idwErrorCode.ToString), "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If
    End Sub

    ''' <summary>
    ''' Sends an unlock command for the door after a confirmation, and reports the SDK error code if
    ''' it fails.
    ''' </summary>
    Private Sub DoorButton_Click(sender As Object, e As EventArgs) Handles DoorButton.Click
        If bDvc1Connected = False Then
            MessageBox.Show("Please Connect Device First!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        If IsDeviceReachable(Dvc1IP) = False Then
            MessageBox.Show(String.Format("Device not responding at {0}, {1}!!", Dvc1IP, Dvc1Port), "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        If MessageBox.Show(String.Format("Are you sure to unlock door for '{0}'?", myebiometricName), "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If

        Dim idwErrorCode As Integer

        ' The two arguments are the machine number used everywhere on this form and a value passed
        ' straight through to ACUnlock.
        If Device.ACUnlock(1, 10) Then
            ShowStatus("Door Open Command Send Successfuly!!", True)

        Else
            Device.GetLastError(idwErrorCode)
            MessageBox.Show(String.Format("Operation Failed, ErrorCode = {0}!!", idwErrorCode.ToString), "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If
    End Sub

    ''' <summary>
    ''' Shows a status banner that MessageTimer hides on its next tick. A blank message hides the
    ''' banner at once and starts no timer, and msgSuccess selects the success or failure background
    ''' color.
    ''' </summary>
    Public Sub ShowStatus(msgString As String, msgSuccess As Boolean)
        If msgString.Trim = String.Empty Then
            StatusLabel.Visible = False
            Exit Sub
        Else
            StatusLabel.Visible = True
            StatusLabel.Text = msgString
            StatusLabel.ForeColor = Color.White
            If msgSuccess Then
                StatusLabel.BackColor = Color.FromArgb(&H2, &H82, &H4D)
            Else
                StatusLabel.BackColor = Color.FromArgb(&HF6, &H8, &H34)
            End If
        End If

        ' The banner lasts one MessageTimer interval, because MessageTimer_Tick hides the label
        ' and disables itself on the first tick.
        MessageTimer.Enabled = True
    End Sub

    ''' <summary>
    ''' Shows a banner the same way as ShowStatus, but starts the enrollment countdown instead of
    ''' the auto-hide timer, so the banner stays until CancelTimer_Tick replaces it.
    ''' </summary>
    Public Sub ShowStatusAndWait(msgString As String, msgSuccess As Boolean)
        If msgString.Trim = String.Empty Then
            StatusLabel.Visible = False
            Exit Sub
        Else
            StatusLabel.Visible = True
            StatusLabel.Text = msgString
            StatusLabel.ForeColor = Color.White
            If msgSuccess Then
                StatusLabel.BackColor = Color.FromArgb(&H2, &H82, &H4D)
            Else
                StatusLabel.BackColor = Color.FromArgb(&HF6, &H8, &H34)
            End If
        End If

        ' With 10 here, CancelTimer_Tick shows 10, 9, down to 0 over eleven ticks, and on the
        ' twelfth tick the counter is -1 and the device operation is cancelled.
        timercntr = 10
        CancelTimer.Enabled = True
    End Sub

    Private Sub MessageTimer_Tick(sender As Object, e As EventArgs) Handles MessageTimer.Tick
        StatusLabel.Visible = False
        MessageTimer.Enabled = False
    End Sub

    ''' <summary>
    ''' Before the form closes, a reachable, connected device is taken out of any pending
    ''' enrollment, returned to identify mode, refreshed and disconnected. If the ping fails, the
    ''' connection is left open.
    ''' </summary>
    Private Sub UserBiometricForm_Closing(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        If IsDeviceReachable(Dvc1IP) = True Then
            If bDvc1Connected = True Then
                Device.CancelOperation()
                Device.StartIdentify()
                Device.RefreshData(1)
                Device.Disconnect()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Escape closes the form. Handled stops the key from reaching the focused control.
    ''' </summary>
    Private Sub UserBiometricForm_KeyDown(sender As Object, e As KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Each tick shows the remaining count and decrements it. Once the count drops below 0, it
    ''' cancels the device operation, if connected, and stops itself.
    ''' </summary>
    Private Sub CancelTimer_Tick(sender As Object, e As EventArgs) Handles CancelTimer.Tick
        If timercntr >= 0 Then
            ShowWaitStatus("Ask user to put finger on device ..... 3 times                         (Time Left : " + timercntr.ToString + " Seconds)", True)
            timercntr -= 1
        Else
            ' The connection check stops CancelOperation from being sent when the device was never
            ' connected.
            If bDvc1Connected = True Then
                Device.CancelOperation()
            End If
            CancelTimer.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Updates the banner without starting any timer, so CancelTimer_Tick can rewrite it on each
    ''' tick without restarting MessageTimer.
    ''' </summary>
    Public Sub ShowWaitStatus(msgString As String, msgSuccess As Boolean)
        If msgString.Trim = String.Empty Then
            StatusLabel.Visible = False
        Else
            StatusLabel.Visible = True
            StatusLabel.Text = msgString
            StatusLabel.ForeColor = Color.White
            If msgSuccess Then
                StatusLabel.BackColor = Color.FromArgb(&H2, &H82, &H4D)
            Else
                StatusLabel.BackColor = Color.FromArgb(&HF6, &H8, &H34)
            End If
        End If
    End Sub

    Private Sub ConnectTimer_Tick(sender As Object, e As EventArgs) Handles ConnectTimer.Tick
        ' Disabled first so the connect attempt runs only once per form load.
        ConnectTimer.Enabled = False

        ConnectBiometricDevice()
        ' The buttons are revealed even if connecting failed, and each button then repeats the
        ' connection check when clicked.
        CreateButton.Visible = True
        DoorButton.Visible = True
        DisableButton.Visible = True
        DeleteButton.Visible = True
        ConnectingLabel.Visible = False

        ' An enabled Create button means the device has no account for this user, so the database
        ' is checked for a saved template that could be uploaded instead.
        If CreateButton.Enabled = True Then
            Dim vtempalete As String = "" : Dim vpassword As String = String.Empty

            cn.Open()
            Dim Qry As String = "Select Template from BiometricTemplates where DeviceId = @DeviceId and BiometricId = @Id"
            Dim cmd As New SqlCeCommand(Qry, cn)
            cmd.Parameters.AddWithValue("DeviceId", "1")
            cmd.Parameters.AddWithValue("Id", myebiometricId)
            Dim rd As SqlCeDataReader = cmd.ExecuteReader
            ' The link appears only when a row exists with a non-NULL template. A missing row or a
            ' NULL template hides it.
            If rd.Read Then
                If (rd.Item("Template") Is DBNull.Value) = False Then
                    UploadLink.Visible = True
                Else
                    UploadLink.Visible = False
                End If
            Else
                UploadLink.Visible = False
            End If
            rd.Close()
            cn.Close()
        End If
    End Sub

    ''' <summary>
    ''' Re-creates the account on the device and writes the template saved in the database for
    ''' finger index 0, then redraws the buttons from the device.
    ''' </summary>
    Private Sub UploadLink_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles UploadLink.LinkClicked
        If MessageBox.Show(String.Format("Are you sure to upload fingerprint template from database to device?", myebiometricName), "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If

        Dim vuserid As String = myebiometricId
        Dim vtempalete As String = "" : Dim vpassword As String = String.Empty

        ' If no row exists, vtempalete stays empty and the device calls below still run with that
        ' empty value.
        cn.Open()
        Dim Qry As String = "Select Template from BiometricTemplates where DeviceId = @DeviceId and BiometricId = @Id"
        Dim cmd As New SqlCeCommand(Qry, cn)
        cmd.Parameters.AddWithValue("DeviceId", "1")
        cmd.Parameters.AddWithValue("Id", myebiometricId)
        Dim rd As SqlCeDataReader = cmd.ExecuteReader
        If rd.Read Then
            If (rd.Item("Template") Is DBNull.Value) = False Then vtempalete = rd.Item("Template").ToString
        End If
        rd.Close()
        cn.Close()

        Me.Cursor = Cursors.WaitCursor

        ' True makes the re-created account enabled, and myename is again sent as its name, as in
        ' CreateButton_Click.
        If Device.SSR_SetUserInfo(1, myebiometricId, myename, "", 0, True) = True Then
            ' The upload uses the same arguments as the Enable path in DisableButton_Click, so
            ' both restore paths write the template the same way.
            If Device.SetUserTmpExStr(1, myebiometricId, 0, 1, vtempalete) Then
                Device.StartIdentify()
                CheckUserBiometricStatus()

                Me.Cursor = Cursors.Default
                MessageBox.Show("Fingerprint Template Successfully Uploaded!", "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Else
                Me.Cursor = Cursors.Default
                Dim idwErrorCode As Integer

                Device.GetLastError(idwErrorCode)
                MessageBox.Show(String.Format("Operation Failed, ErrorCode = {0}!!", idwErrorCode.ToString), "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If
        Else
            Me.Cursor = Cursors.Default
            Dim idwErrorCode As Integer

            Device.GetLastError(idwErrorCode)
            MessageBox.Show(String.Format("Operation Failed, ErrorCode = {0}!!", idwErrorCode.ToString), "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If
    End Sub
End Class
