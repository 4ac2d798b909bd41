''' <summary>
''' Links a user to a role; Rol finds it among the cached roles, or gives Nothing.
''' </summary>
Public Class usuario_rol
    Inherits dbENTIDAD(Of usuario_rol)
    Public Property usuario_id As Integer
    Public Property rol_id As Integer

    Public ReadOnly Property Rol As rol
        Get
            Return ClsEnumerados.Instancia.Roles.Find(Function(r) r.id = rol_id)
        End Get
    End Property
End Class
