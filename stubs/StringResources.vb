' Stand-in for the program's hidden strings, which are not decoded here: LookupString gives the
' id written in digits, so that each id stays a distinct, stable text.
Module StringResources
    Public Function LookupString(id As Integer) As String
        LookupString = id.ToString()
    End Function
End Module
