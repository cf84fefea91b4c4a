''' <summary>
''' The licence record that the main window reads from the licence table: the holder's name and
''' address, the application and user ids, and the four feature switches of the licensed edition.
''' </summary>
Public Class MyLicense
    Public Property CompName As String = String.Empty
    Public Property Address As String = String.Empty
    Public Property AppID As String = String.Empty
    Public Property LicUserID As String = String.Empty
    Public Property EnableFeature01 As Boolean = False
    Public Property EnableFeature02 As Boolean = False
    Public Property EnableFeature03 As Boolean = False
    Public Property EnableFeature04 As Boolean = False
End Class

Public Enum LicenseStatus
    SBB_OK_
    SBB_LV_MISMATCH
End Enum

''' <summary>
''' Stand-in for the licence verifier: it checks a stored licence record against the program's
''' embedded key. The record format and its signature check are not in this program's code, so no
''' record can be verified here and every one is refused as a mismatch. The licence check stays in
''' force: nothing here makes a key or grants a licence.
''' </summary>
Public NotInheritable Class LicenseLoader
    Private Sub New()
    End Sub

    Public Shared Function LoadEntity(ByVal licenseType As Type, ByVal record As String, ByVal keyData As Byte(), ByRef status As LicenseStatus, ByRef message As String) As Object
        status = LicenseStatus.SBB_LV_MISMATCH
        message = "The licence record could not be verified."
        Return Nothing
    End Function
End Class
