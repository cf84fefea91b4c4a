''' <summary>
''' Builds document numbers from a template by replacing tokens with a zero-padded sequence number
''' and parts of the current date. ExpandTemplate and ExpandTemplateAlt differ only in when the
''' sequence restarts at 1: from a given reset date onward, or on the first day of the month.
''' IncrementCounter applies the reset-date rule to a bare counter. Both expand functions overwrite
''' the module-level sequenceNumber.
''' </summary>
Module TemplateFormatter
    Dim sequenceNumber As Integer
    Function ExpandTemplate(ByVal lastNumber As String, ByVal template As String, ByVal resetEnabled As Boolean, ByVal resetDate As Date) As String

        ' Once today reaches resetDate, the sequence becomes 1; before that it is lastNumber plus
        ' one. CInt throws if lastNumber is not numeric.
        If resetEnabled = True Then

            If (Now.Date >= resetDate) Then
                sequenceNumber = 1
            Else
                sequenceNumber = CInt(lastNumber) + 1
            End If

        Else
            sequenceNumber = CInt(lastNumber) + 1
        End If

        ' Pads to at least three digits: 7 becomes "007", 42 becomes "042", and 1234 stays "1234".
        If (sequenceNumber.ToString.Length = 1) Then
            template = template.Replace("SEQ", "00" & sequenceNumber.ToString)
        ElseIf (sequenceNumber.ToString.Length = 2) Then
            template = template.Replace("SEQ", "0" & sequenceNumber.ToString)
        Else
            template = template.Replace("SEQ", sequenceNumber.ToString)
        End If

        ' YYYY is tested first because it contains YY. The YY branch keeps only the last two
        ' digits of the year.
        If template.Contains("YYYY") Then
            template = template.Replace("YYYY", Now.Year.ToString)
        ElseIf template.Contains("YY") Then

            template = template.Replace("YY", Now.Year.ToString.Remove(0, 2))
        End If

        ' The fiscal year runs April to March. From April it is this year's two digits, a dash,
        ' then next year's. From January to March it is last year's, a dash, then this year's.
        If template.Contains("FY") Then

            If Now.Month > 3 Then
                template = template.Replace("FY", Now.Year.ToString.Remove(0, 2) & "-" & Now.AddYears(1).Year.ToString.Remove(0, 2))
            Else
                template = template.Replace("FY", Now.AddYears(-1).Year.ToString.Remove(0, 2) & "-" & Now.Year.ToString.Remove(0, 2))
            End If

        End If

        ' MMM gives the culture's abbreviated month name and MM the two-digit month. ToUpper then
        ' uppercases the whole result, including literal template text.
        If template.Contains("MMM") Then
            template = template.Replace("MMM", Format(Now, "MMM"))
        ElseIf template.Contains("MM") Then
            template = template.Replace("MM", Format(Now, "MM"))
        End If

        Return template.ToUpper
    End Function

    ''' <summary>
    ''' Uses the same reset rule as ExpandTemplate. The integer sum is converted back to a string
    ''' when it is assigned to counter.
    ''' </summary>
    Function IncrementCounter(ByVal counter As String, ByVal resetEnabled As Boolean, ByVal resetDate As Date) As String

        If resetEnabled = False Then
            counter = CInt(counter) + 1
        Else
            If (Now.Date >= resetDate) Then
                counter = "1"
            Else
                counter = CInt(counter) + 1
            End If

        End If

        Return counter
    End Function

    Function ExpandTemplateAlt(ByVal lastNumber As String, ByVal template As String, ByVal resetMonthly As Boolean) As String

        If resetMonthly = True Then

            ' The sequence restarts only when today equals the value
            ' AppUtilities.GetFirstDayOfMonth returns for Now; on any other day it keeps counting
            ' from lastNumber.
            If (Now.Date = AppUtilities.GetFirstDayOfMonth(Now)) Then
                sequenceNumber = 1
            Else
                sequenceNumber = CInt(lastNumber) + 1
            End If

        Else
            sequenceNumber = CInt(lastNumber) + 1
        End If

        ' From here on, padding and token replacement repeat ExpandTemplate step for step.
        If (sequenceNumber.ToString.Length = 1) Then
            template = template.Replace("SEQ", "00" & sequenceNumber.ToString)
        ElseIf (sequenceNumber.ToString.Length = 2) Then
            template = template.Replace("SEQ", "0" & sequenceNumber.ToString)
        Else
            template = template.Replace("SEQ", sequenceNumber.ToString)
        End If

        If template.Contains("YYYY") Then
            template = template.Replace("YYYY", Now.Year.ToString)
        ElseIf template.Contains("YY") Then

            template = template.Replace("YY", Now.Year.ToString.Remove(0, 2))
        End If


        If template.Contains("FY") Then

            If Now.Month > 3 Then
                template = template.Replace("FY", Now.Year.ToString.Remove(0, 2) & "-" & Now.AddYears(1).Year.ToString.Remove(0, 2))
            Else
                template = template.Replace("FY", Now.AddYears(-1).Year.ToString.Remove(0, 2) & "-" & Now.Year.ToString.Remove(0, 2))
            End If

        End If

        If template.Contains("MMM") Then
            template = template.Replace("MMM", Format(Now, "MMM"))
        ElseIf template.Contains("MM") Then
            template = template.Replace("MM", Format(Now, "MM"))
        End If

        Return template.ToUpper
    End Function
End Module
