''' <summary>A text value with a number, for combos.</summary>
Public Class datoCadena
    Public Property id As Integer
    Public Property valor As String = ""
End Class
