''' <summary>Lists the screens read again and again, loaded once; a list set to Nothing loads anew.</summary>
Partial Public Class ClsEnumerados
    Public Shared ReadOnly Property Instancia As New ClsEnumerados

    Public Enum Acceso
        Usuario
        Administrador
    End Enum

    Private _lst_ComunicacionCat As List(Of comunicacion_cat)
    Public Property lst_ComunicacionCat As List(Of comunicacion_cat)
        Get
            If _lst_ComunicacionCat Is Nothing Then _lst_ComunicacionCat = comunicacion_cat.FillList(ClsVariablesSesion.Instancia.getConn)
            Return _lst_ComunicacionCat
        End Get
        Set(value As List(Of comunicacion_cat))
            _lst_ComunicacionCat = value
        End Set
    End Property

    Private _lst_ComunicacionCatActivas As List(Of comunicacion_cat)
    Public Property lst_ComunicacionCatActivas As List(Of comunicacion_cat)
        Get
            If _lst_ComunicacionCatActivas Is Nothing Then _lst_ComunicacionCatActivas = lst_ComunicacionCat.FindAll(Function(c) Not c.vDadaDeBaja)
            Return _lst_ComunicacionCatActivas
        End Get
        Set(value As List(Of comunicacion_cat))
            _lst_ComunicacionCatActivas = value
        End Set
    End Property

    ''' <summary>Reloads the communication categories after one is written.</summary>
    Public Sub lstComunicacionCat_Refresh()
        lst_ComunicacionCat = Nothing
        lst_ComunicacionCatActivas = Nothing
    End Sub

    Private _lst_ComunicacionEstado As List(Of comunicacion_estado)
    Public Property lst_ComunicacionEstado As List(Of comunicacion_estado)
        Get
            If _lst_ComunicacionEstado Is Nothing Then _lst_ComunicacionEstado = comunicacion_estado.FillList(ClsVariablesSesion.Instancia.getConn)
            Return _lst_ComunicacionEstado
        End Get
        Set(value As List(Of comunicacion_estado))
            _lst_ComunicacionEstado = value
        End Set
    End Property

    Private _Roles As List(Of rol)
    Public Property Roles As List(Of rol)
        Get
            If _Roles Is Nothing Then _Roles = rol.FillList(ClsVariablesSesion.Instancia.getConn)
            Return _Roles
        End Get
        Set(value As List(Of rol))
            _Roles = value
        End Set
    End Property

    Private _Usuario_Roles As List(Of usuario_rol)
    Public Property Usuario_Roles As List(Of usuario_rol)
        Get
            If _Usuario_Roles Is Nothing Then _Usuario_Roles = usuario_rol.FillList(ClsVariablesSesion.Instancia.getConn)
            Return _Usuario_Roles
        End Get
        Set(value As List(Of usuario_rol))
            _Usuario_Roles = value
        End Set
    End Property

    Private _lst_Usuario As List(Of usuario)
    Public Property lst_Usuario As List(Of usuario)
        Get
            If _lst_Usuario Is Nothing Then _lst_Usuario = usuario.FillList(ClsVariablesSesion.Instancia.getConn)
            Return _lst_Usuario
        End Get
        Set(value As List(Of usuario))
            _lst_Usuario = value
        End Set
    End Property
End Class
