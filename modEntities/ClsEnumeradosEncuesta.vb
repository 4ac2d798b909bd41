''' <summary>The survey lists of ClsEnumerados.</summary>
Partial Public Class ClsEnumerados
    ''' <summary>The question types Form2 draws: a text box, a 0–10 rating, SI/NO/NO SABE.</summary>
    Public ReadOnly Property lstTipoPregunta As List(Of tipo_pregunta) = New List(Of tipo_pregunta) From {
        New tipo_pregunta With {.id = 1, .tipo = "COMENTARIO"},
        New tipo_pregunta With {.id = 2, .tipo = "VALORACION"},
        New tipo_pregunta With {.id = 3, .tipo = "SI/NO"}}
End Class

''' <summary>A question type (pregunta.tipo holds its text).</summary>
Public Class tipo_pregunta
    Public Property id As Integer
    Public Property tipo As String
End Class

''' <summary>Today's date for the screens that are not ClsMain subclasses (reached through Imports modEntities).</summary>
Public Module Fechas
    Public ReadOnly Property FechaHoy As Date
        Get
            Return ClsMain.FechaHoy
        End Get
    End Property
End Module
