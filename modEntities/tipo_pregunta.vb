''' <summary>A question type (pregunta.tipo holds its text).</summary>
Public Class tipo_pregunta
    Public Property id As Integer
    Public Property tipo As String
End Class
