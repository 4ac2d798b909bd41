''' <summary>The finalization recorded for a finished task.</summary>
Public Class tarea_tarea_finalizacion
    Inherits dbENTIDAD(Of tarea_tarea_finalizacion)
    Public Property tarea_id As Integer
    Public Property tarea_finalizacion_id As Integer
End Class
