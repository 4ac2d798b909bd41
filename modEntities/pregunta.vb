''' <summary>A survey question: its text, its type (how Form2 draws the answer) and whether it asks for a remark.</summary>
Public Class pregunta
    Inherits dbENTIDAD(Of pregunta)
    Public Property pregunta As String = ""
    Public Property tipo As String = ""
    Public Property observacion As Boolean
    Public Property baja As Boolean
End Class
