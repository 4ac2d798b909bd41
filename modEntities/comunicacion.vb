''' <summary>A communication with an entity: its category and state; its dialogue is its lines.</summary>
Public Class comunicacion
    Inherits dbENTIDAD(Of comunicacion)
    Public Property fecha_hora As DateTime
    Public Property entidad_id As Integer
    Public Property comunicacion_cat_id As Integer
    Public Property comunicacion_estado_id As Integer
End Class
