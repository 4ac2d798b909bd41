''' <summary>
''' A communication state row kept through dbENTIDAD, with a baja date for vDadaDeBaja;
''' cierraComunicacion simply returns the stored cerrar flag.
''' </summary>
Public Class comunicacion_estado
    Inherits dbENTIDAD(Of comunicacion_estado)
    Public Property nombre As String = ""
    Public Property descripcion As String = ""
    Public Property cerrar As Boolean
    Public Property baja As Date

    Public ReadOnly Property cierraComunicacion As Boolean
        Get
            Return cerrar
        End Get
    End Property
End Class
