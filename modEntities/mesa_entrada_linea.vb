''' <summary>One document of an envelope, with its movements (mesa_entrada_seguimiento).</summary>
Public Class mesa_entrada_linea
    Inherits dbENTIDAD(Of mesa_entrada_linea)
    Public Property mesa_entrada_id As Integer
    Public Property mercaderia As String = ""
    Public Property nro_comprobante As String = ""
    Public Property proceso_id As Integer
    Public Property cantidad_real As Decimal
    Public Property cantidad_registrada As Decimal
    Public Property observaciones As String = ""
    Public Property usuario_id As Integer
    Public Property usuario_destino_id As Integer
    ''' <summary>The voucher the line was made from (not stored).</summary>
    Public Property comprobanteAux As ComprobanteAux
    ''' <summary>The voucher's process; only its id is stored.</summary>
    Public Property Proceso As Object

    Private _Mesa_entrada As mesa_entrada
    Private _lst_MesaEntradaSeguimiento As List(Of mesa_entrada_seguimiento)

    Public Property Mesa_entrada As mesa_entrada
        Get
            If _Mesa_entrada Is Nothing AndAlso mesa_entrada_id > 0 Then _Mesa_entrada = Global.modEntities.mesa_entrada.FillById(mesa_entrada_id, ClsVariablesSesion.Instancia.getConn)
            Return _Mesa_entrada
        End Get
        Set(value As mesa_entrada)
            _Mesa_entrada = value
        End Set
    End Property

    ''' <summary>The user who sends the document (usuario_id says who on a loaded line).</summary>
    Public Property Usuario As usuario
    ''' <summary>The user the document is for (usuario_destino_id says who on a loaded line).</summary>
    Public Property UsuarioDestino As usuario

    ''' <summary>The line's movements; read from the database again after being set to Nothing.</summary>
    Public Property lst_MesaEntradaSeguimiento As List(Of mesa_entrada_seguimiento)
        Get
            If _lst_MesaEntradaSeguimiento Is Nothing Then
                _lst_MesaEntradaSeguimiento = If(id > 0, mesa_entrada_seguimiento.FillListByLinea(id), New List(Of mesa_entrada_seguimiento))
            End If
            Return _lst_MesaEntradaSeguimiento
        End Get
        Set(value As List(Of mesa_entrada_seguimiento))
            _lst_MesaEntradaSeguimiento = value
        End Set
    End Property

    Public ReadOnly Property vUsuarioOrigen As String
        Get
            Return mesa_entrada_seguimiento.NombreUsuario(usuario_id)
        End Get
    End Property

    Public ReadOnly Property vUsuarioDestino As String
        Get
            Return mesa_entrada_seguimiento.NombreUsuario(usuario_destino_id)
        End Get
    End Property

    Public ReadOnly Property vComprobante As String
        Get
            Return mercaderia
        End Get
    End Property

    Friend Shared Function FillListByMesaEntrada(mesa_entrada_id As Integer) As List(Of mesa_entrada_linea)
        Return FillListBy("mesa_entrada_id", mesa_entrada_id, ClsVariablesSesion.Instancia.getConn)
    End Function

    ''' <summary>The movements that stand (not undone), oldest first.</summary>
    Private ReadOnly Property Vigentes As List(Of mesa_entrada_seguimiento)
        Get
            Return lst_MesaEntradaSeguimiento.Where(Function(m) Not m.vEstaAnulado).OrderBy(Function(m) m.fechahora).ThenBy(Function(m) m.id).ToList
        End Get
    End Property

    ''' <summary>The last movement that stands; Nothing when none does.</summary>
    Public ReadOnly Property vUltimoSeguimiento As mesa_entrada_seguimiento
        Get
            Return Vigentes.LastOrDefault
        End Get
    End Property

    ''' <summary>The state of the last movement that stands; "" when none does.</summary>
    Public ReadOnly Property vUltimoEstado As String
        Get
            Return If(vUltimoSeguimiento Is Nothing, "", vUltimoSeguimiento.estado)
        End Get
    End Property

    ''' <summary>Whether the states of the last movements that stand are these, newest first.</summary>
    Public Function get_vUltimosEstados(estados As List(Of String)) As Boolean
        Return Vigentes.Select(Function(m) m.estado).Reverse.Take(estados.Count).SequenceEqual(estados)
    End Function

    Public ReadOnly Property vRechazado As Boolean
        Get
            Return vUltimoEstado = mesa_entrada_seguimiento.ESTADO_RECHAZADO
        End Get
    End Property
End Class
