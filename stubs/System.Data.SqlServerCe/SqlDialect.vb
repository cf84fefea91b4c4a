' Part of the SQL Server Compact stand-in: turns the SQL CE statements that the program writes into
' SQLite's. Text in quotes is left as it is.
Namespace System.Data.SqlServerCe

    Friend Module SqlDialect

        Private Const Options As RegexOptions = RegexOptions.IgnoreCase Or RegexOptions.Singleline
        Private ReadOnly LiteralStart As String = ChrW(1), LiteralEnd As String = ChrW(2)

        ''' <summary>ALTER TABLE t ALTER COLUMN c type: groups table, column and the new declaration.</summary>
        Friend ReadOnly AlterColumn As New Regex("^\s*ALTER\s+TABLE\s+\[?(\w+)\]?\s+ALTER\s+COLUMN\s+\[?(\w+)\]?\s+(.+?)\s*$", Options)

        ''' <summary>The statement for SQLite, or Nothing where SQLite has nothing to do (a primary key added
        ''' after CREATE TABLE, which the identity column already is).</summary>
        Friend Function Rewrite(sql As String) As String
            Dim literals As New List(Of String)
            Dim text As String = Regex.Replace(sql, "'(?:[^']|'')*'",
                Function(literal As Match)
                    literals.Add(literal.Value)
                    Return LiteralStart & (literals.Count - 1).ToString() & LiteralEnd
                End Function)

            If Regex.IsMatch(text, "^\s*ALTER\s+TABLE\s+\S+\s+ADD\s+CONSTRAINT\s+\S+\s+PRIMARY\s+KEY", Options) Then Return Nothing
            If Regex.IsMatch(text, "^\s*(CREATE|ALTER)\s+TABLE\b", Options) Then
                text = Regex.Replace(text, "\bint\s+IDENTITY\s*\(\s*\d+\s*,\s*\d+\s*\)", "INTEGER PRIMARY KEY AUTOINCREMENT", Options)
                ' SQL CE compares text without regard to case.
                text = Regex.Replace(text, "\b(nvarchar\s*\(\s*\d+\s*\)|nvarchar\b|ntext\b)", "$1 COLLATE NOCASE", Options)
            Else
                text = Regex.Replace(text, "@@IDENTITY", "last_insert_rowid()", Options)
                ' SQL CE takes INSERT with or without INTO.
                text = Regex.Replace(text, "^\s*INSERT\s+(?!INTO\b)", "INSERT INTO ", Options)
                text = Regex.Replace(text, "\bINFORMATION_SCHEMA\.TABLES\b", "(SELECT name AS TABLE_NAME FROM sqlite_master WHERE type = 'table' AND name NOT LIKE 'sqlite_%')", Options)
                text = RewriteTop(text)
                text = RewriteCalls(text, "DATEDIFF", Function(args) If(args(0).Trim().ToLowerInvariant() = "day", "CAST(julianday(date(" & args(2) & ")) - julianday(date(" & args(1) & ")) AS INTEGER)", Nothing))
                text = RewriteCalls(text, "DATEPART", AddressOf DatePart)
                text = RewriteCalls(text, "CONVERT", AddressOf ConvertCall)
                ' "+" beside a text in quotes joins strings.
                text = Regex.Replace(text, "\+(?=\s*" & LiteralStart & ")", "||")
                text = Regex.Replace(text, "(?<=" & LiteralEnd & "\s*)\+", "||")
            End If

            Return Regex.Replace(text, LiteralStart & "(\d+)" & LiteralEnd, Function(index As Match) literals(Integer.Parse(index.Groups(1).Value)))
        End Function

        ''' <summary>SELECT TOP n ... becomes SELECT ... LIMIT n, at the end of that select (also in a subquery).</summary>
        Private Function RewriteTop(text As String) As String
            Dim tops As MatchCollection = Regex.Matches(text, "\bSELECT\s+(DISTINCT\s+)?TOP\s+(\d+)\s+", Options)
            For i As Integer = tops.Count - 1 To 0 Step -1
                Dim top As Match = tops(i)
                Dim finish As Integer = ClosingAt(text, top.Index + top.Length)
                text = text.Substring(0, finish) & " LIMIT " & top.Groups(2).Value & text.Substring(finish)
                text = text.Substring(0, top.Index) & "SELECT " & top.Groups(1).Value & text.Substring(top.Index + top.Length)
            Next
            Return text
        End Function

        ''' <summary>Each call NAME(args) becomes what rewrite makes of its arguments (Nothing keeps it).</summary>
        Private Function RewriteCalls(text As String, name As String, rewrite As Func(Of List(Of String), String)) As String
            Dim calls As MatchCollection = Regex.Matches(text, "\b" & name & "\s*\(", Options)
            For i As Integer = calls.Count - 1 To 0 Step -1
                Dim start As Integer = calls(i).Index + calls(i).Length
                Dim close As Integer = ClosingAt(text, start)
                Dim replacement As String = rewrite(SplitTopLevel(text.Substring(start, close - start)))
                If replacement IsNot Nothing Then text = text.Substring(0, calls(i).Index) & replacement & text.Substring(Math.Min(close + 1, text.Length))
            Next
            Return text
        End Function

        ''' <summary>DATEPART(day|month, x).</summary>
        Private Function DatePart(args As List(Of String)) As String
            Select Case args(0).Trim().ToLowerInvariant()
                Case "day" : Return "CAST(strftime('%d', " & args(1) & ") AS INTEGER)"
                Case "month" : Return "CAST(strftime('%m', " & args(1) & ") AS INTEGER)"
            End Select
            Return Nothing
        End Function

        ''' <summary>CONVERT(nvarchar(n), date, 101 or 108) gives mm/dd/yyyy or hh:mm:ss; CONVERT(type, x) a CAST.</summary>
        Private Function ConvertCall(args As List(Of String)) As String
            Dim style As String = If(args.Count > 2, args(2).Trim(), "")
            If args(0).Trim().StartsWith("nvarchar", StringComparison.OrdinalIgnoreCase) Then
                If style = "101" Then Return "strftime('%m/%d/%Y', " & args(1) & ")"
                If style = "108" Then Return "strftime('%H:%M:%S', " & args(1) & ")"
            End If
            Return "CAST(" & args(1) & " AS " & args(0).Trim() & ")"
        End Function

        ''' <summary>The index of the ")" that closes the bracket open at start, or where the statement ends.</summary>
        Private Function ClosingAt(text As String, start As Integer) As Integer
            Dim depth As Integer = 0
            For i As Integer = start To text.Length - 1
                Select Case text(i)
                    Case "("c : depth += 1
                    Case ")"c
                        If depth = 0 Then Return i
                        depth -= 1
                    Case ";"c
                        If depth = 0 Then Return i
                End Select
            Next
            Return text.Length
        End Function

        ''' <summary>Splits a list at the commas that no bracket or quote encloses.</summary>
        Friend Function SplitTopLevel(list As String) As List(Of String)
            Dim items As New List(Of String)
            Dim depth As Integer = 0, quoted As Boolean = False, start As Integer = 0
            For i As Integer = 0 To list.Length - 1
                Select Case list(i)
                    Case "'"c : quoted = Not quoted
                    Case "("c : If Not quoted Then depth += 1
                    Case ")"c : If Not quoted Then depth -= 1
                    Case ","c
                        If depth = 0 AndAlso Not quoted Then
                            items.Add(list.Substring(start, i - start))
                            start = i + 1
                        End If
                End Select
            Next
            items.Add(list.Substring(start))
            Return items
        End Function

        Friend Function Unquote(name As String) As String
            Return name.Trim("["c, "]"c, """"c, "`"c)
        End Function

    End Module

End Namespace
