''' <summary>One movement of an envelope's document: its state, when, where and by whom, and its target.</summary>
Public Class mesa_entrada_seguimiento
    Inherits dbENTIDAD(Of mesa_entrada_seguimiento)
    Public Const ESTADO_CREADO As String = "CREADO"
    Public Const ESTADO_ENVIADO As String = "ENVIADO"
    Public Const ESTADO_RECIBIDO As String = "RECIBIDO"
    Public Const ESTADO_ENTREGADO As String = "ENTREGADO"
    Public Const ESTADO_RECHAZADO As String = "RECHAZADO"

    Public Property mesa_entrada_linea_id As Integer
    Public Property estado As String = ""
    Public Property fechahora As DateTime
    Public Property sucursal_id As Integer
    Public Property usuario_id As Integer
    Public Property cliente_id As Integer
    Public Property proveedor_id As Integer
    Public Property sucursal_seguimiento_id As Integer
    Public Property usuario_seguimiento_id As Integer
    Public Property Mesa_entrada_linea As mesa_entrada_linea
    Public Property Sucursal As sucursal
    Public Property Usuario As usuario

    ''' <summary>
    ''' Moves the saved time one second past the line's other movements when it does not follow
    ''' them, so movements written in one go keep their order.
    ''' </summary>
    Public Sub IncrementarSegundos(conn As MySql.Data.MySqlClient.MySqlConnection, trn As MySql.Data.MySqlClient.MySqlTransaction)
        Dim ultima = dbTABLAS.Comando("SELECT MAX(fechahora) FROM mesa_entrada_seguimiento WHERE mesa_entrada_linea_id = @p0 AND id <> @p1",
                                      conn, trn, mesa_entrada_linea_id, id).ExecuteScalar()
        If IsDBNull(ultima) OrElse CDate(ultima) < fechahora Then Return
        fechahora = CDate(ultima).AddSeconds(1)
        Update(conn, trn)
    End Sub

    Friend Shared Function FillListByLinea(mesa_entrada_linea_id As Integer) As List(Of mesa_entrada_seguimiento)
        Return FillListBy("mesa_entrada_linea_id", mesa_entrada_linea_id, ClsVariablesSesion.Instancia.getConn)
    End Function

    ''' <summary>Who undid the movement (column anulacion_usuario_id).</summary>
    Public Property vAnulacionUsuarioIdAdic As Object
        Get
            Return getAdicional("anulacion_usuario_id")
        End Get
        Set(value As Object)
            setAdicional("anulacion_usuario_id", value)
        End Set
    End Property

    ''' <summary>When the movement was undone (column fecha_anulacion); an undone movement stays in the history.</summary>
    Public Property vFechaAnulacionAdic As Object
        Get
            Return getAdicional("fecha_anulacion")
        End Get
        Set(value As Object)
            setAdicional("fecha_anulacion", value)
        End Set
    End Property

    Public ReadOnly Property vEstaAnulado As Boolean
        Get
            Return Not "".Equals(vFechaAnulacionAdic)
        End Get
    End Property

    Public ReadOnly Property vUsuarioUsuario As String
        Get
            Return NombreUsuario(usuario_id)
        End Get
    End Property

    ''' <summary>Whom the movement went to: the client, the supplier, or the branch and its user.</summary>
    Public ReadOnly Property vEntidad As String
        Get
            If cliente_id > 0 Then Return "Cliente: " & cliente.FillById(cliente_id, ClsVariablesSesion.Instancia.getConn).ApeyNom
            If proveedor_id > 0 Then Return "Proveedor: " & proveedor.FillById(proveedor_id, ClsVariablesSesion.Instancia.getConn).razon_social
            Dim s = ClsEnumerados.Instancia.lst_Sucursal.Find(Function(x) x.id = sucursal_seguimiento_id)
            Return If(s Is Nothing, "", "Sucursal: " & s.nombre) & If(usuario_seguimiento_id > 0, " - " & NombreUsuario(usuario_seguimiento_id), "")
        End Get
    End Property

    ''' <summary>The login name of the user with that id; "" when there is none.</summary>
    Friend Shared Function NombreUsuario(id As Integer) As String
        Dim u = ClsEnumerados.Instancia.lst_Usuario.Find(Function(x) x.id = id)
        Return If(u Is Nothing, "", u.usuario)
    End Function
End Class
