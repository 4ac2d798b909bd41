''' <summary>
''' A communication category row kept through dbENTIDAD, whose baja date drives vDadaDeBaja. Its
''' roles are filtered lazily by id from the shared ClsEnumerados list and kept per object, and
''' DescPertenece adds the area in parentheses, so "Reclamo" with "CLIENTE" gives "Reclamo
''' (CLIENTE)".
''' </summary>
Public Class comunicacion_cat
    Inherits dbENTIDAD(Of comunicacion_cat)
    Public Property descripcion As String = ""
    Public Property pertenece As String = ""
    Public Property baja As Date

    Private _lstComunicacionCategoriaRol As List(Of comunicacion_cat_rol)
    ''' <summary>The roles the category is offered to; a new category starts with none.</summary>
    Public Property lstComunicacionCategoriaRol As List(Of comunicacion_cat_rol)
        Get
            If _lstComunicacionCategoriaRol Is Nothing Then
                ' With id 0 the condition is False for every row, so the result is an empty list.
                _lstComunicacionCategoriaRol = ClsEnumerados.Instancia.lstComunicacionCategoriaRol.FindAll(Function(r) id <> 0 AndAlso r.comunicacion_cat_id = id)
            End If
            Return _lstComunicacionCategoriaRol
        End Get
        Set(value As List(Of comunicacion_cat_rol))
            _lstComunicacionCategoriaRol = value
        End Set
    End Property

    Public ReadOnly Property DescPertenece As String
        Get
            Return descripcion & If(pertenece = "", "", " (" & pertenece & ")")
        End Get
    End Property
End Class
