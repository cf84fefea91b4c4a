' Stand-in for the attendance device's SDK (zkemkeeper): the device answers on this machine only, and keeps its
' users, finger templates and punch log in the plain text file that the AttendanceDeviceFile setting names.
Imports System.Configuration
Imports System.Globalization
Imports System.IO

Namespace zkemkeeper

    ''' <summary>
    ''' The file holds one record a line, its fields split by tabs:
    ''' "U, id, name, password, privilege, enabled" for a user, "T, id, finger, flag, template" for a finger
    ''' template and "L, id, verify mode, in/out mode, yyyy-MM-dd HH:mm:ss, work code" for a punch. A punch is
    ''' made by adding its line to the file. Every call but Connect_Net fails with error -1 until Connect_Net
    ''' has succeeded; a record that is not there fails with error 0.
    ''' </summary>
    Public Class CZKEM
        Private _connected As Boolean
        Private _lastError As Integer
        Private _users As New Queue(Of String())
        Private _punches As New Queue(Of String())

        Private Shared ReadOnly Property DataFile As String
            Get
                Dim name As String = If(ConfigurationManager.AppSettings("AttendanceDeviceFile"), "attendance-device.txt")
                Return Path.Combine(AppDomain.CurrentDomain.BaseDirectory, name)
            End Get
        End Property

        Private Shared Function ReadRecords() As List(Of String())
            If Not File.Exists(DataFile) Then Return New List(Of String())
            Return File.ReadAllLines(DataFile).Where(Function(l) l.Trim() <> "").Select(Function(l) l.Split(ControlChars.Tab)).ToList()
        End Function

        Private Shared Sub WriteRecords(ByVal records As List(Of String()))
            File.WriteAllLines(DataFile, records.Select(Function(r) String.Join(ControlChars.Tab, r)))
        End Sub

        Private Shared Function Find(ByVal records As List(Of String()), ByVal kind As String, ByVal id As String, Optional ByVal finger As Integer = -1) As String()
            Return records.FirstOrDefault(Function(r) r(0) = kind AndAlso r(1) = id AndAlso (finger < 0 OrElse r(2) = finger.ToString()))
        End Function

        Private Function Connected() As Boolean
            If Not _connected Then _lastError = -1
            Return _connected
        End Function

        Private Function NotFound() As Boolean
            _lastError = 0
            Return False
        End Function

        Public Function Connect_Net(ByVal IPAdd As String, ByVal Portl As Integer) As Boolean
            ' The port is ignored and any address other than this machine fails, unlike the SDK,
            ' which connects to a device at any reachable address and port.
            _connected = IPAdd = "127.0.0.1" OrElse String.Equals(IPAdd, "localhost", StringComparison.OrdinalIgnoreCase)
            Return Connected()
        End Function

        Public Sub Disconnect()
            _connected = False
        End Sub

        Public Function GetLastError(ByRef dwErrorCode As Integer) As Boolean
            dwErrorCode = _lastError
            Return True
        End Function

        Public Function QueryState(ByRef State As Integer) As Boolean
            If Connected() Then State = 0
            Return _connected
        End Function

        ''' <summary>
        ''' bFlag is ignored, so the device is never disabled, whereas the SDK uses it to stop and
        ''' restart the device taking input.
        ''' </summary>
        Public Function EnableDevice(ByVal dwMachineNumber As Integer, ByVal bFlag As Boolean) As Boolean
            Return Connected()
        End Function

        Public Function StartIdentify() As Boolean
            Return Connected()
        End Function

        Public Function CancelOperation() As Boolean
            Return Connected()
        End Function

        Public Function RefreshData(ByVal dwMachineNumber As Integer) As Boolean
            Return Connected()
        End Function

        ''' <summary>
        ''' Nothing is set, as the records keep no device clock, whereas the SDK copies this
        ''' computer's time to the device.
        ''' </summary>
        Public Function SetDeviceTime(ByVal dwMachineNumber As Integer) As Boolean
            Return Connected()
        End Function

        Public Function ACUnlock(ByVal dwMachineNumber As Integer, ByVal Delay As Integer) As Boolean
            Return Connected()
        End Function

        ''' <summary>The stand-in has a door lock, so access control is on.</summary>
        Public Function GetACFun(ByRef ACFun As Integer) As Boolean
            If Connected() Then ACFun = 1
            Return _connected
        End Function

        Public Function PowerOffDevice(ByVal dwMachineNumber As Integer) As Boolean
            If Not Connected() Then Return False
            _connected = False
            Return True
        End Function

        Public Function RestartDevice(ByVal dwMachineNumber As Integer) As Boolean
            Return PowerOffDevice(dwMachineNumber)
        End Function

        Public Function GetFirmwareVersion(ByVal dwMachineNumber As Integer, ByRef strVersion As String) As Boolean
            If Connected() Then strVersion = GetType(CZKEM).Assembly.GetName().Version.ToString()
            Return _connected
        End Function

        Public Function GetProductCode(ByVal dwMachineNumber As Integer, ByRef lpszProductCode As String) As Boolean
            If Connected() Then lpszProductCode = "zkemkeeper stand-in"
            Return _connected
        End Function

        Public Function GetSerialNumber(ByVal dwMachineNumber As Integer, ByRef dwSerialNumber As String) As Boolean
            If Connected() Then dwSerialNumber = Environment.MachineName
            Return _connected
        End Function

        ''' <summary>Status 2 is the number of users and 8 the number of users the device can hold.</summary>
        Public Function GetDeviceStatus(ByVal dwMachineNumber As Integer, ByVal dwStatus As Integer, ByRef dwValue As Integer) As Boolean
            If Not Connected() Then Return False
            Select Case dwStatus
                Case 2 : dwValue = ReadRecords().Where(Function(r) r(0) = "U").Count()
                Case 8 : dwValue = 3000
                ' Any other status code fails here with error 0, though the SDK answers other
                ' codes, such as the count of punches; the capacity for code 8 is a fixed 3000.
                Case Else : Return NotFound()
            End Select
            Return True
        End Function

        ''' <summary>Flag 1 is the punch log; the stand-in keeps no other kind of data to clear.</summary>
        Public Function ClearData(ByVal dwMachineNumber As Integer, ByVal DataFlag As Integer) As Boolean
            If Not Connected() Then Return False
            If DataFlag = 1 Then ClearGLog(dwMachineNumber)
            Return True
        End Function

        Public Function ClearGLog(ByVal dwMachineNumber As Integer) As Boolean
            If Not Connected() Then Return False
            WriteRecords(ReadRecords().Where(Function(r) r(0) <> "L").ToList())
            Return True
        End Function

        Public Function ClearAdministrators(ByVal dwMachineNumber As Integer) As Boolean
            If Not Connected() Then Return False
            Dim records = ReadRecords()
            For Each user In records.Where(Function(r) r(0) = "U")
                user(4) = "0"
            Next
            WriteRecords(records)
            Return True
        End Function

        Public Function ReadAllUserID(ByVal dwMachineNumber As Integer) As Boolean
            If Not Connected() Then Return False
            _users = New Queue(Of String())(ReadRecords().Where(Function(r) r(0) = "U"))
            Return True
        End Function

        ''' <summary>Hands out the users that ReadAllUserID read, one a call.</summary>
        Public Function SSR_GetAllUserInfo(ByVal dwMachineNumber As Integer, ByRef dwEnrollNumber As String, ByRef Name As String, ByRef Password As String, ByRef Privilege As Integer, ByRef Enabled As Boolean) As Boolean
            If Not Connected() Then Return False
            If _users.Count = 0 Then Return NotFound()
            Dim user = _users.Dequeue()
            dwEnrollNumber = user(1) : Name = user(2) : Password = user(3) : Privilege = CInt(user(4)) : Enabled = CBool(user(5))
            Return True
        End Function

        Public Function SSR_GetUserInfo(ByVal dwMachineNumber As Integer, ByVal dwEnrollNumber As String, ByRef Name As String, ByRef Password As String, ByRef Privilege As Integer, ByRef Enabled As Boolean) As Boolean
            If Not Connected() Then Return False
            Dim user = Find(ReadRecords(), "U", dwEnrollNumber)
            If user Is Nothing Then Return NotFound()
            Name = user(2) : Password = user(3) : Privilege = CInt(user(4)) : Enabled = CBool(user(5))
            Return True
        End Function

        ''' <summary>Adds the user, or changes the one with this number.</summary>
        Public Function SSR_SetUserInfo(ByVal dwMachineNumber As Integer, ByVal dwEnrollNumber As String, ByVal Name As String, ByVal Password As String, ByVal Privilege As Integer, ByVal Enabled As Boolean) As Boolean
            If Not Connected() Then Return False
            Dim records = ReadRecords()
            records.Remove(Find(records, "U", dwEnrollNumber))
            records.Add({"U", dwEnrollNumber, Name, Password, Privilege.ToString(), Enabled.ToString()})
            WriteRecords(records)
            Return True
        End Function

        Public Function SSR_EnableUser(ByVal dwMachineNumber As Integer, ByVal dwEnrollNumber As String, ByVal bFlag As Boolean) As Boolean
            If Not Connected() Then Return False
            Dim records = ReadRecords()
            Dim user = Find(records, "U", dwEnrollNumber)
            If user Is Nothing Then Return NotFound()
            user(5) = bFlag.ToString()
            WriteRecords(records)
            Return True
        End Function

        ''' <summary>Backup number 12 removes the user with all its templates; 0 to 9 remove that finger's template.</summary>
        Public Function SSR_DeleteEnrollData(ByVal dwMachineNumber As Integer, ByVal dwEnrollNumber As String, ByVal dwBackupNumber As Integer) As Boolean
            If Not Connected() Then Return False
            ' Backup numbers 10 and 11 fall through to DeleteTemplate as finger numbers and fail
            ' with error 0, since no template line has them, whereas the SDK uses them for the
            ' password and for all of the user's fingers.
            If dwBackupNumber <> 12 Then Return DeleteTemplate(dwEnrollNumber, dwBackupNumber)
            Dim records = ReadRecords()
            Dim removed As Integer = records.RemoveAll(Function(r) (r(0) = "U" OrElse r(0) = "T") AndAlso r(1) = dwEnrollNumber)
            If removed = 0 Then Return NotFound()
            WriteRecords(records)
            Return True
        End Function

        Public Function DelUserTmp(ByVal dwMachineNumber As Integer, ByVal dwEnrollNumber As Integer, ByVal dwFingerIndex As Integer) As Boolean
            If Not Connected() Then Return False
            Return DeleteTemplate(dwEnrollNumber.ToString(), dwFingerIndex)
        End Function

        Private Function DeleteTemplate(ByVal id As String, ByVal finger As Integer) As Boolean
            Dim records = ReadRecords()
            If Not records.Remove(Find(records, "T", id, finger)) Then Return NotFound()
            WriteRecords(records)
            Return True
        End Function

        ''' <summary>The finger is taken at once: a fresh template stands for it.</summary>
        Public Function StartEnrollEx(ByVal dwEnrollNumber As String, ByVal dwFingerIndex As Integer, ByVal Flag As Integer) As Boolean
            If Not Connected() Then Return False
            Return SetUserTmpExStr(1, dwEnrollNumber, dwFingerIndex, Flag, Convert.ToBase64String(Guid.NewGuid().ToByteArray()))
        End Function

        ''' <summary>Stores the template of a user's finger; the user must be there and the template not empty.</summary>
        Public Function SetUserTmpExStr(ByVal dwMachineNumber As Integer, ByVal dwEnrollNumber As String, ByVal dwFingerIndex As Integer, ByVal Flag As Integer, ByVal TmpData As String) As Boolean
            If Not Connected() Then Return False
            Dim records = ReadRecords()
            If Find(records, "U", dwEnrollNumber) Is Nothing OrElse String.IsNullOrEmpty(TmpData) Then Return NotFound()
            records.Remove(Find(records, "T", dwEnrollNumber, dwFingerIndex))
            records.Add({"T", dwEnrollNumber, dwFingerIndex.ToString(), Flag.ToString(), TmpData})
            WriteRecords(records)
            Return True
        End Function

        Public Function SSR_GetUserTmpStr(ByVal dwMachineNumber As Integer, ByVal dwEnrollNumber As String, ByVal dwFingerIndex As Integer, ByRef TmpData As String, ByRef TmpLength As Integer) As Boolean
            If Not Connected() Then Return False
            Dim template = Find(ReadRecords(), "T", dwEnrollNumber, dwFingerIndex)
            If template Is Nothing Then Return NotFound()
            TmpData = template(4) : TmpLength = template(4).Length
            Return True
        End Function

        ''' <summary>TmpData receives the first byte of the template, as the caller's buffer starts there.</summary>
        Public Function SSR_GetUserTmp(ByVal dwMachineNumber As Integer, ByVal dwEnrollNumber As String, ByVal dwFingerIndex As Integer, ByRef TmpData As Byte, ByRef TmpLength As Integer) As Boolean
            Dim text As String = Nothing
            If Not SSR_GetUserTmpStr(dwMachineNumber, dwEnrollNumber, dwFingerIndex, text, TmpLength) Then Return False
            ' Only this one byte is written, and it is the first Base64 character of the stored
            ' text, whereas the SDK writes TmpLength raw template bytes into the buffer that
            ' starts at TmpData.
            TmpData = CByte(AscW(text(0)))
            Return True
        End Function

        Public Function ReadAllGLogData(ByVal dwMachineNumber As Integer) As Boolean
            If Not Connected() Then Return False
            _punches = New Queue(Of String())(ReadRecords().Where(Function(r) r(0) = "L"))
            Return True
        End Function

        ''' <summary>Hands out the punches that ReadAllGLogData read, one a call.</summary>
        Public Function SSR_GetGeneralLogData(ByVal dwMachineNumber As Integer, ByRef dwEnrollNumber As String, ByRef dwVerifyMode As Integer, ByRef dwInOutMode As Integer, ByRef dwYear As Integer, ByRef dwMonth As Integer, ByRef dwDay As Integer, ByRef dwHour As Integer, ByRef dwMinute As Integer, ByRef dwSecond As Integer, ByRef dwWorkCode As Integer) As Boolean
            If Not Connected() Then Return False
            If _punches.Count = 0 Then Return NotFound()
            Dim punch = _punches.Dequeue()
            Dim time As DateTime = DateTime.ParseExact(punch(4), "yyyy-MM-dd HH:mm:ss", CultureInfo.InvariantCulture)
            dwEnrollNumber = punch(1) : dwVerifyMode = CInt(punch(2)) : dwInOutMode = CInt(punch(3)) : dwWorkCode = CInt(punch(5))
            dwYear = time.Year : dwMonth = time.Month : dwDay = time.Day : dwHour = time.Hour : dwMinute = time.Minute : dwSecond = time.Second
            Return True
        End Function
    End Class

    Public Class CZKEMClass
        Inherits CZKEM
    End Class

End Namespace
