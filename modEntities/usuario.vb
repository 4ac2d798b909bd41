Public Class usuario
    Inherits dbENTIDAD(Of usuario)
    Public Property usuario As String = ""
    Public Property entidad_id As Integer

    Private _Entidad As entidad
    ''' <summary>The person behind the user; never Nothing.</summary>
    Public Property Entidad As entidad
        Get
            If _Entidad Is Nothing Then
                _Entidad = If(entidad_id = 0, Nothing, entidad.FillById(entidad_id, ClsVariablesSesion.Instancia.getConn))
                If _Entidad Is Nothing Then _Entidad = New entidad
            End If
            Return _Entidad
        End Get
        Set(value As entidad)
            _Entidad = value
        End Set
    End Property

    Public ReadOnly Property ApeyNom As String
        Get
            Return Entidad.ApeyNom
        End Get
    End Property

    ''' <summary>A user seen as an entity keeps the user's id, as the task lists filter by it.</summary>
    Public Shared Widening Operator CType(u As usuario) As entidad
        Return New entidad With {.id = u.id, .apellido = u.Entidad.apellido, .nombre = u.Entidad.nombre, .telefonos = u.Entidad.telefonos}
    End Operator

    Private _lst_UsuarioRol As List(Of usuario_rol)
    Public Property lst_UsuarioRol As List(Of usuario_rol)
        Get
            If _lst_UsuarioRol Is Nothing Then _lst_UsuarioRol = usuario_rol.FillList(ClsVariablesSesion.Instancia.getConn).FindAll(Function(r) r.usuario_id = id)
            Return _lst_UsuarioRol
        End Get
        Set(value As List(Of usuario_rol))
            _lst_UsuarioRol = value
        End Set
    End Property
End Class
