' Stand-in for the program's table of hidden strings, which is not part of this code. It
' returns a marker naming the id it was asked for, such as "#182", and never a text of its own.
Public NotInheritable Class StringTable
    Public Shared Function GetString(ByVal id As Integer) As String
        Return "#" & id
    End Function

    Public Shared Function GetText(ByVal id As Integer) As String
        Return "#" & id
    End Function
End Class
