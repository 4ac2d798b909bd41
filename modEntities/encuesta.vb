''' <summary>A survey; a fin of 1900-01-01 means it has no end.</summary>
Public Class encuesta
    Inherits dbENTIDAD(Of encuesta)
    Public Property nombre As String = ""
    Public Property descripcion As String = ""
    Public Property inicio As Date
    Public Property fin As Date

    Private _lstEncuestaPregunta As List(Of encuesta_pregunta)
    ''' <summary>The survey's links to its questions, loaded on first read (and again after being set to Nothing).</summary>
    Public Property lstEncuestaPregunta As List(Of encuesta_pregunta)
        Get
            If _lstEncuestaPregunta Is Nothing Then _lstEncuestaPregunta = encuesta_pregunta.FillListByEncuesta(id, ClsVariablesSesion.Instancia.getConn)
            Return _lstEncuestaPregunta
        End Get
        Set(value As List(Of encuesta_pregunta))
            _lstEncuestaPregunta = value
        End Set
    End Property
End Class
