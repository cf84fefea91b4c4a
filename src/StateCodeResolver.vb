''' <summary>
''' Maps the first three characters of pinCode to a state or territory name through one ordered
''' chain of range checks, where the first match wins.
''' </summary>
Friend Module StateCodeResolver
    Public Function IsValid(ByVal pinCode As String) As Boolean
        Return True
    End Function
    Public Function GetStateName(ByVal pinCode As String) As String
        Dim stateName As String = String.Empty

        ' Fewer than three characters makes Substring throw. The prefix stays a string, and each
        ' comparison below converts it to a number, so a non-numeric prefix such as "12A" throws
        ' as well.
        Dim prefix As String = pinCode.Substring(0, 3)

        If prefix >= 180 And prefix <= 194 Then
            stateName = "Jammu and Kashmir"
        ElseIf prefix >= 171 And prefix <= 177 Then
            stateName = "Himachal Pradesh"
        ElseIf prefix = 160 Then
            stateName = "Punjab Chandigarh"
        ElseIf prefix >= 140 And prefix <= 160 Then
            stateName = "Punjab"
        ElseIf prefix >= 244 And prefix <= 263 Then
            stateName = "Uttarakhand"
        ElseIf prefix >= 121 And prefix <= 136 Then
            stateName = "Haryana"
        ElseIf prefix = 110 Then
            stateName = "Delhi"
        ElseIf prefix >= 301 And prefix <= 345 Then
            stateName = "Rajasthan"
        ElseIf prefix >= 201 And prefix <= 285 Then
            stateName = "Uttar Pradesh"
        ElseIf prefix >= 813 And prefix <= 835 Then
            stateName = "Jharkhand"
        ElseIf prefix >= 800 And prefix <= 855 Then
            stateName = "Bihar"
        ElseIf prefix = 737 Then
            stateName = "Sikkim"
        ElseIf prefix >= 790 And prefix <= 792 Then
            stateName = "Arunachal Pradesh"
        ElseIf prefix >= 797 And prefix <= 798 Then
            stateName = "Nagaland"
        ElseIf prefix = 795 Then
            stateName = "Manipur"
        ElseIf prefix = 796 Then
            stateName = "Mizoram"
        ElseIf prefix = 799 Then
            stateName = "Tripura"
        ElseIf prefix >= 793 And prefix <= 794 Then
            stateName = "Meghalaya"
        ElseIf prefix >= 781 And prefix <= 788 Then
            stateName = "Assam"
        ElseIf prefix >= 700 And prefix <= 743 Then
            stateName = "West Bengal"
        ElseIf prefix >= 751 And prefix <= 770 Then
            stateName = "Odisha"
        ElseIf prefix >= 490 And prefix <= 497 Then
            stateName = "Chhattisgarh"
        ElseIf prefix >= 450 And prefix <= 488 Then
            stateName = "Madhya Pradesh"
        ElseIf prefix = 396 Then
            stateName = "DAMAN AND DIU DADRA AND NAGAR HAVELI GUJARAT"
        ElseIf prefix = 362 Then
            stateName = "DAMAN AND DIU"
        ElseIf prefix >= 360 And prefix <= 396 Then
            stateName = "Gujarat"
        ElseIf prefix = 403 Then
            stateName = "Goa Maharashtra"
        ElseIf prefix >= 400 And prefix <= 445 Then
            stateName = "Maharashtra"
        ElseIf prefix >= 560 And prefix <= 591 Then
            stateName = "Karnataka"
        ElseIf prefix = 682 Then
            stateName = "Lakshadweep Kerala"
        ElseIf prefix >= 670 And prefix <= 695 Then
            stateName = "Kerala"
        ElseIf prefix = 605 OrElse prefix = 607 OrElse prefix = 609 Then
            stateName = "Puducherry Tamil Nadu"
        ElseIf prefix >= 600 And prefix <= 643 Then
            stateName = "Tamil Nadu"
        ElseIf prefix = 533 Then
            stateName = "Puducherry Andhra Pradesh"
        ElseIf prefix = 744 Then
            stateName = "Andaman and Nicobar"
        ElseIf prefix >= 500 And prefix <= 535 Then
            stateName = "Andhra Pradesh"
        Else
            stateName = ""
        End If

        Return stateName

    End Function
End Module
