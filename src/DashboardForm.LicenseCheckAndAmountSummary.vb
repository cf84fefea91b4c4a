' Checks the application's license and, when access is granted, fills the form with licensed
' details; it also holds a small named pair of decimal totals. LoadLicense reads an embedded
' resource as fingerprint data and fetches a stored license string through the secondary
' connection. When the license loads successfully, it copies the license fields into form state
' and Defaults. VerifyAccess awaits the connection check and exits the application on failure;
' otherwise it sets the label, flags and window title, which uses the _deviceIpAddress2 value set
' by LoadLicense.
Imports System.Data.SqlServerCe
Imports ZalvoVia

Partial Class DashboardForm
    Inherits System.Windows.Forms.Form

    Partial Public Class AmountSummary

        Friend Property DisplayName As String
            Get
                Return _displayName
            End Get
            Set(value As String)
                _displayName = value
            End Set
        End Property

        ''' <summary>
        ''' Subtotal reads and writes _debitTotal, not a field named after itself.
        ''' </summary>
        Friend Property Subtotal As Decimal
            Get
                Return _debitTotal
            End Get
            Set(value As Decimal)
                _debitTotal = value
            End Set
        End Property

        ''' <summary>
        ''' TaxTotal is stored in _creditTotal.
        ''' </summary>
        Friend Property TaxTotal As Decimal
            Get
                Return _creditTotal
            End Get
            Set(value As Decimal)
                _creditTotal = value
            End Set
        End Property
    End Class

    Private Async Sub VerifyAccess()
        ' A False result shows a message and ends the application, so none of the setup in the
        ' Else branch runs.
        If Not Await CheckConnectionAsync() Then
            MessageBox.Show(SignatureVerifier.FormatCode(11232516UI), SignatureVerifier.FormatCode(10221558UI), MessageBoxButtons.OK, MessageBoxIcon.Asterisk, MessageBoxDefaultButton.Button1, CType(0, MessageBoxOptions), AppInfo.ruc, "")
            Application.Exit()
        Else
            Me._lblappid.Text = SignatureVerifier.FormatCode(12344091UI) & Me.AppId
            Me._isDateRangeValid = True
            Me._isAdminUser2 = True
            ' Appends to the current title rather than replacing it.
            Me.Text = Me.Text & " - " & Me._deviceIpAddress2 & " - " & BillingData.GetCompanyName("") & " (" & Defaults.CompanyName & ")"
            Defaults.UseBoldFont = False
        End If
    End Sub

    Private Async Function LoadLicense() As Task(Of Boolean)
        Dim license As MyLicense = Nothing
        Dim empty As String = String.Empty
        Dim status As LicenseStatus
        Dim executingAssembly As System.Reflection.Assembly = System.Reflection.Assembly.GetExecutingAssembly()
        Dim memoryStream As New System.IO.MemoryStream()
        ' These resource bytes become _deviceFingerprintData, which is passed to LicenseLoader
        ' along with the stored license text.
        executingAssembly.GetManifestResourceStream(SignatureVerifier.FormatCode(10651120UI)).CopyTo(memoryStream)
        Me._deviceFingerprintData = memoryStream.ToArray()
        Dim text As String = String.Empty
        Dim cmdText As String = SignatureVerifier.FormatCode(10509492UI)
        Dim sqlCeDataReader As System.Data.SqlServerCe.SqlCeDataReader = New System.Data.SqlServerCe.SqlCeCommand(cmdText, Me._secondaryConnection).ExecuteReader()
        ' Only the first row is read; a missing row or a null column leaves text empty.
        If sqlCeDataReader.Read() AndAlso Not sqlCeDataReader(SignatureVerifier.FormatCode(10509556UI)) Is DBNull.Value Then
            text = sqlCeDataReader(SignatureVerifier.FormatCode(10509556UI)).ToString()
        End If
        ' The reader is closed before the license is parsed, whatever the license outcome.
        sqlCeDataReader.Close()
        Try
            ' An empty license string is never passed to the loader and is given status
            ' SBB_LV_MISMATCH; any exception while loading returns False.
            If text <> String.Empty Then
                license = CType(LicenseLoader.LoadEntity(GetType(MyLicense), text, Me._deviceFingerprintData, status, empty), MyLicense)
            Else
                status = LicenseStatus.SBB_LV_MISMATCH
            End If
        Catch exception As Exception
            Return False
        End Try
        ' Only SBB_OK_ copies license data; every other status returns False without setting any
        ' licensed field.
        If status = LicenseStatus.SBB_OK_ Then
            Me._deviceIpAddress2 = license.CompName
            Me._deviceCommand = license.Address
            Me.AppId = license.AppID
            Defaults.PrefixText = license.AppID
            Defaults.ReportFooter = license.LicUserID
            Me.LicenseUserId = license.LicUserID
            Me.SmsEnabled = license.EnableFeature01
            Me._isFilterActive = license.EnableFeature02
            Me._hasBusinessFeatures = license.EnableFeature03
            Me.ReportingEnabled = license.EnableFeature04
            ' Both _isFilterActive and _isClientReportEnabled are set from EnableFeature02.
            Me._isClientReportEnabled = license.EnableFeature02
            Return True
        Else
            Return False
        End If
    End Function

End Class
