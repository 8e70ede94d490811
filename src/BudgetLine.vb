''' <summary>
''' One entry of the save: its name and eight values, as the editor shows them.
''' </summary>
Public NotInheritable Class BudgetLine
    Public Property Label As String
    Public Property FirstValue As Long
    Public Property SecondValue As Long
    Public Property ThirdValue As Long
    Public Property FourthValue As Long
    Public Property FifthValue As Long
    Public Property SixthValue As Long
    Public Property SeventhValue As Long
    Public Property EighthValue As Long
End Class
