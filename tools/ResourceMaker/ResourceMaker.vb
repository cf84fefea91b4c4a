' Writes the program's resources as blank placeholders: for each resource manager that a source file
' opens (a form's ComponentResourceManager, or a ResourceManager by base name), a .resources file
' that holds every name the file asks for: a blank icon, a blank image, or an empty text.
' Arguments: the source folder, the output folder.
Imports System.Resources

Module ResourceMaker

    Function Main(args As String()) As Integer
        Dim blankIcon As New Icon(New MemoryStream(IconBytes()))
        Dim blankImage As New Bitmap(16, 16)
        Dim sets As New Dictionary(Of String, Dictionary(Of String, Object))
        For Each file In Directory.GetFiles(args(0), "*.vb", SearchOption.AllDirectories)
            Dim text = System.IO.File.ReadAllText(file)
            Dim names As New List(Of String)
            For Each m As Match In Regex.Matches(text, "ComponentResourceManager\(GetType\((\w+)\)\)|ResourceManager\(""([^""]+)""")
                names.Add(If(m.Groups(1).Success, m.Groups(1).Value, m.Groups(2).Value))
            Next
            For Each name In names
                If Not sets.ContainsKey(name) Then sets(name) = New Dictionary(Of String, Object)
                For Each m As Match In Regex.Matches(text, "\.Get(Object|String)\(""([^""]+)""[,)](.*)")
                    sets(name)(m.Groups(2).Value) = If(m.Groups(1).Value = "String", CObj(""),
                        If(m.Groups(3).Value.Contains("Icon)"), CObj(blankIcon), blankImage))
                Next
            Next
        Next
        Directory.CreateDirectory(args(1))
        For Each entry In sets
            Using writer As New ResourceWriter(Path.Combine(args(1), entry.Key & ".resources"))
                For Each item In entry.Value
                    writer.AddResource(item.Key, item.Value)
                Next
            End Using
        Next
        Return 0
    End Function

    ' A 16 by 16 icon of 32-bit pixels, all transparent.
    Function IconBytes() As Byte()
        Dim stream As New MemoryStream()
        Dim w As New BinaryWriter(stream)
        w.Write(New Byte() {0, 0, 1, 0, 1, 0, 16, 16, 0, 0, 1, 0, 32, 0})
        w.Write(40 + 1024 + 64) : w.Write(22)
        w.Write(40) : w.Write(16) : w.Write(32) : w.Write(CShort(1)) : w.Write(CShort(32))
        w.Write(New Byte(24 + 1024 - 1) {})
        For i = 1 To 64 : w.Write(CByte(255)) : Next
        Return stream.ToArray()
    End Function

End Module
