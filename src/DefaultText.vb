''' <summary>
''' Holds a module-wide empty-string value that other modules can read or reassign.
''' </summary>
Friend Module DefaultText

    Friend Empty As String = String.Empty

End Module
