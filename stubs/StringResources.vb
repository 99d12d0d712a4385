' Stand-in for the program's hidden string store: it holds no text and returns the id it is given, as text.
Friend Module StringResources
    Friend Function GetText(ByVal id As Integer) As String
        Return id.ToString()
    End Function
End Module
