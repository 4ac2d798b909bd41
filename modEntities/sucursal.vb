Public Class sucursal
    Inherits dbENTIDAD(Of sucursal)
    Public Property nombre As String = ""
    Public Property nro As Integer
    Public Property entidad_id As Integer

    ' Tasks: the branch's users.
    Private _lst_UsuarioSucursal As List(Of usuario_sucursal)
    Public ReadOnly Property lst_UsuarioSucursal As List(Of usuario_sucursal)
        Get
            If _lst_UsuarioSucursal Is Nothing Then _lst_UsuarioSucursal = usuario_sucursal.FillListBySucursal(id, ClsVariablesSesion.Instancia.getConn)
            Return _lst_UsuarioSucursal
        End Get
    End Property

    ''' <summary>The branch's colour in the task lists (column color: a name or #RRGGBB); empty when it has none.</summary>
    Public ReadOnly Property vColor As System.Drawing.Color
        Get
            Dim c = CStr(getAdicional("color"))
            Return If(c = "", System.Drawing.Color.Empty, System.Drawing.ColorTranslator.FromHtml(c))
        End Get
    End Property
End Class
