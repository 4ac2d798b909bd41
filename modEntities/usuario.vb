''' <summary>
''' Links a login name to a person record through entidad_id and to roles through the user's id.
''' Entidad loads the person once through the session connection, or makes an empty one, and ApeyNom
''' reads it. lst_UsuarioRol filters the roles held in ClsEnumerados on first read and keeps that
''' list.
''' </summary>
Public Class usuario
    Inherits dbENTIDAD(Of usuario)
    Public Property usuario As String = ""
    Public Property entidad_id As Integer

    Private _Entidad As entidad
    ''' <summary>The person behind the user; never Nothing.</summary>
    Public Property Entidad As entidad
        Get
            If _Entidad Is Nothing Then
                ' An id of 0 skips the query. Changing entidad_id later does not reload a person
                ' already kept, so set Entidad to Nothing after such a change.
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

    Private _lst_UsuarioRol As List(Of usuario_rol)
    ''' <summary>The user's roles; set to Nothing, they load anew.</summary>
    Public Property lst_UsuarioRol As List(Of usuario_rol)
        Get
            If _lst_UsuarioRol Is Nothing Then _lst_UsuarioRol = ClsEnumerados.Instancia.Usuario_Roles.FindAll(Function(ur) ur.usuario_id = id)
            Return _lst_UsuarioRol
        End Get
        Set(value As List(Of usuario_rol))
            _lst_UsuarioRol = value
        End Set
    End Property
End Class
