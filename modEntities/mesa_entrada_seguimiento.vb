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
        If IsDBNull(ultima) OrElse CDate(ultima) < fechahora.AddTicks(-(fechahora.Ticks Mod TimeSpan.TicksPerSecond)) Then Return
        fechahora = CDate(ultima).AddSeconds(1)
        Update(conn, trn)
    End Sub

    Friend Shared Function FillListByLinea(mesa_entrada_linea_id As Integer) As List(Of mesa_entrada_seguimiento)
        Return FillListBy("mesa_entrada_linea_id", mesa_entrada_linea_id, ClsVariablesSesion.Instancia.getConn)
    End Function
End Class
