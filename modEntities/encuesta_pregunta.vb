''' <summary>A question of a survey. Its Encuesta and Pregunta come from their ids when not set; never Nothing.</summary>
Public Class encuesta_pregunta
    Inherits dbENTIDAD(Of encuesta_pregunta)
    Public Property encuesta_id As Integer
    Public Property pregunta_id As Integer

    Private _Encuesta As encuesta
    Public Property Encuesta As encuesta
        Get
            ' On the first read the survey is fetched by encuesta_id; when no row matches, an
            ' empty encuesta is cached, so vEncuestaNombre reads "" and the lookup is not
            ' repeated.
            If _Encuesta Is Nothing Then _Encuesta = If(modEntities.encuesta.FillById(encuesta_id, ClsVariablesSesion.Instancia.getConn), New encuesta)
            Return _Encuesta
        End Get
        Set(value As encuesta)
            ' Setting Nothing makes the next read load from encuesta_id again; changing
            ' encuesta_id alone keeps the cached survey.
            _Encuesta = value
        End Set
    End Property

    Private _Pregunta As pregunta
    Public Property Pregunta As pregunta
        Get
            ' This works like Encuesta, keyed by pregunta_id, so vPreguntaNombre reads "" for a
            ' missing question.
            If _Pregunta Is Nothing Then _Pregunta = If(modEntities.pregunta.FillById(pregunta_id, ClsVariablesSesion.Instancia.getConn), New pregunta)
            Return _Pregunta
        End Get
        Set(value As pregunta)
            _Pregunta = value
        End Set
    End Property

    Public ReadOnly Property vEncuestaNombre As String
        Get
            Return Encuesta.nombre
        End Get
    End Property

    Public ReadOnly Property vPreguntaNombre As String
        Get
            Return Pregunta.pregunta
        End Get
    End Property

    Public Shared Function FillListByEncuesta(encuesta_id As Integer, conn As MySql.Data.MySqlClient.MySqlConnection) As List(Of encuesta_pregunta)
        ' encuesta.lstEncuestaPregunta uses this, so a survey's links come from rows whose
        ' encuesta_id column equals its id.
        Return FillListBy("encuesta_id", encuesta_id, conn)
    End Function
End Class
