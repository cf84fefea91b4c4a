''' <summary>
''' Declares the public InitialSetupForm class; this body adds no members.
''' </summary>
Public Class InitialSetupForm
End Class
