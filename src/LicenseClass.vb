''' <summary>
''' RuntimeSettings keeps process-wide shared state: a signature that can only be read through its
''' getter, plus a payload, a loaded flag and a target type that any code may set.
''' LicenseInfoAttribute marks single properties with three settings: whether to show them in
''' license information, the display name to use, and which of four display modes applies. Its
''' Boolean-only constructor accepts only False, because True needs a name. The constructors that
''' take a name set every field as given without checking it.
''' </summary>
Public Class RuntimeSettings
    Private Shared _signature As String

    Public Shared ReadOnly Property Signature As String
        Get
            Return _signature
        End Get
    End Property

    Public Shared Property Payload As Byte()

    Public Shared Property IsLoaded As Boolean

    Public Shared Property TargetType As System.Type
End Class

<AttributeUsage(AttributeTargets.Property, AllowMultiple:=False, Inherited:=False)>
Public Class LicenseInfoAttribute
    Inherits Attribute

    ''' <summary>
    ''' These defaults apply when the parameterless constructor is used: shown, an empty display
    ''' name and Standard mode.
    ''' </summary>
    Protected _showInLicenseInfo As Boolean = True

    Protected _displayAs As String = String.Empty

    Protected _displayMode As LicenseDisplayMode = LicenseDisplayMode.Standard

    Public Enum LicenseDisplayMode
        Standard
        [Short]
        [Long]
        Extended
    End Enum

    Public Sub New()
    End Sub

    Public Sub New(ByVal showinlicense As Boolean)
        If showinlicense Then
            Throw New System.Exception("When ShowInLicenseInfo is True, DisplayAs MUST have a value")
        End If

        Me._showInLicenseInfo = showinlicense
    End Sub

    Public Sub New(ByVal showinlicense As Boolean, ByVal displayas As String)
        Me._showInLicenseInfo = showinlicense
        Me._displayAs = displayas
    End Sub

    Public Sub New(ByVal showinlicense As Boolean, ByVal displayas As String, ByVal displaymode As LicenseDisplayMode)
        Me._showInLicenseInfo = showinlicense
        Me._displayAs = displayas
        Me._displayMode = displaymode
    End Sub

    Public ReadOnly Property ShowInLicenseInfo() As Boolean
        Get
            Return Me._showInLicenseInfo
        End Get
    End Property

    Public ReadOnly Property DisplayAs() As String
        Get
            Return Me._displayAs
        End Get
    End Property

    Public ReadOnly Property DisplayMode() As LicenseDisplayMode
        Get
            Return Me._displayMode
        End Get
    End Property

End Class
