''' <summary>
''' Declares a public class whose body here defines no members, state or behavior.
''' </summary>
Public Class ClientAnalysisDialog

End Class
