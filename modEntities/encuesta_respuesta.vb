''' <summary>One answer of an entity to a question of a survey.</summary>
Public Class encuesta_respuesta
    Inherits dbENTIDAD(Of encuesta_respuesta)
    Public Property encuesta_id As Integer
    Public Property pregunta_id As Integer
    Public Property entidad_id As Integer
    Public Property valor As String = ""
    Public Property observacion As String = ""
    Public Property fechahora As DateTime
    Public Property Pregunta As pregunta
    Public Property Encuesta As encuesta
    Public Property Entidad As entidad = New entidad
End Class
