''' <summary>A task category; categories hang under a parent (0 = top level) and may name a process (CARTA, LLAMADO).</summary>
Public Class tarea_categoria
    Inherits dbENTIDAD(Of tarea_categoria)
    Public Property descripcion As String = ""
    Public Property proceso As String = ""
    Public Property tarea_categoria_padre_id As Integer
    ''' <summary>The description indented by its depth in the tree (not stored).</summary>
    Public Property descripcionModif As String = ""

    ''' <summary>The parent category (an empty one for a top-level category).</summary>
    Public ReadOnly Property Tarea_categoria_Padre As tarea_categoria
        Get
            Return If(ClsEnumerados.Instancia.lst_TareaCategoria.Find(Function(c) c.id = tarea_categoria_padre_id AndAlso tarea_categoria_padre_id <> 0), New tarea_categoria)
        End Get
    End Property
End Class
