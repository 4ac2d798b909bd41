Public Class comunicacion_cat
    Inherits dbENTIDAD(Of comunicacion_cat)
    Public Property descripcion As String = ""
    Public Property pertenece As String = ""
    Public Property baja As Date

    Public ReadOnly Property vDadaDeBaja As Boolean
        Get
            Return baja <> Nothing
        End Get
    End Property
End Class
