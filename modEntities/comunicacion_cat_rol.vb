''' <summary>A role a communication category is offered to.</summary>
Public Class comunicacion_cat_rol
    Inherits dbENTIDAD(Of comunicacion_cat_rol)
    Public Property comunicacion_cat_id As Integer
    Public Property rol_id As Integer
    Public Property Comunicacion_cat As comunicacion_cat

    Private _Rol As rol
    Public Property Rol As rol
        Get
            ' Looked up once by rol_id in the shared Roles list and kept; a Rol that is set is
            ' returned as it is, with no check against rol_id.
            If _Rol Is Nothing Then _Rol = ClsEnumerados.Instancia.Roles.Find(Function(r) r.id = rol_id)
            Return _Rol
        End Get
        Set(value As rol)
            _Rol = value
        End Set
    End Property

    Public ReadOnly Property vRol As String
        Get
            Return Rol.nombre
        End Get
    End Property
End Class
