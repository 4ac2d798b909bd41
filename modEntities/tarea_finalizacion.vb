''' <summary>A way a task of a category's children ends (e.g. CON DESCUENTO); tarea_categoria_id is that parent category.</summary>
Public Class tarea_finalizacion
    Inherits dbENTIDAD(Of tarea_finalizacion)
    Public Property descripcion As String = ""
    Public Property tarea_categoria_id As Integer
End Class
