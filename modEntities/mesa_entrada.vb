''' <summary>
''' An envelope of documents. Its sender and recipient are a branch, a supplier, a client or free
''' text (kept in observaciones); the extra columns remitente and destinatario say which.
''' </summary>
Public Class mesa_entrada
    Inherits dbENTIDAD(Of mesa_entrada)
    Public Property fecha As DateTime
    Public Property nro_guia As String = ""
    Public Property sucursal_id As Integer
    Public Property proveedor_id As Integer
    Public Property cliente_id As Integer
    Public Property sucursal_destino_id As Integer
    Public Property proveedor_destino_id As Integer
    Public Property cliente_destino_id As Integer
    Public Property usuario_id As Integer
    Public Property observaciones As String = ""
    Public Property fecha_anulacion As DateTime

    Public Property Sucursal As sucursal
    Public Property SucursalDestino As sucursal
    Public Property Proveedor As proveedor
    Public Property ProveedorDestino As proveedor
    Public Property Cliente As cliente
    Public Property ClienteDestino As cliente
    Public Property Usuario As usuario
    Private _lst_MesaEntradaLinea As List(Of mesa_entrada_linea)

    ''' <summary>The envelope's lines; read from the database again after being set to Nothing.</summary>
    Public Property lst_MesaEntradaLinea As List(Of mesa_entrada_linea)
        Get
            If _lst_MesaEntradaLinea Is Nothing Then
                _lst_MesaEntradaLinea = If(id > 0, mesa_entrada_linea.FillListByMesaEntrada(id), New List(Of mesa_entrada_linea))
                _lst_MesaEntradaLinea.ForEach(Sub(l) l.Mesa_entrada = Me)
            End If
            Return _lst_MesaEntradaLinea
        End Get
        Set(value As List(Of mesa_entrada_linea))
            _lst_MesaEntradaLinea = value
        End Set
    End Property

    ''' <summary>Who sent the envelope, as the sheet and the list show it.</summary>
    Public ReadOnly Property vRemitente As String
        Get
            Return Parte(getAdicional("remitente"), sucursal_id, proveedor_id, cliente_id, "Remitente: ")
        End Get
    End Property

    Public ReadOnly Property vDestinatario As String
        Get
            Return Parte(getAdicional("destinatario"), sucursal_destino_id, proveedor_destino_id, cliente_destino_id, "Destinatario: ")
        End Get
    End Property

    ''' <summary>The party of that kind (sucursal, proveedor, cliente or otros) with those ids, as text.</summary>
    Private Function Parte(tipo As String, sucursalId As Integer, proveedorId As Integer, clienteId As Integer, prefijo As String) As String
        Select Case tipo
            Case "sucursal"
                Dim s = ClsEnumerados.Instancia.lst_Sucursal.Find(Function(x) x.id = sucursalId)
                Return If(s Is Nothing, "", "Sucursal: " & s.nro & " - " & s.nombre)
            Case "proveedor"
                Dim p = Global.modEntities.proveedor.FillById(proveedorId, ClsVariablesSesion.Instancia.getConn)
                Return If(p Is Nothing, "", "Proveedor: " & p.razon_social)
            Case "cliente"
                Dim c = Global.modEntities.cliente.FillById(clienteId, ClsVariablesSesion.Instancia.getConn)
                Return If(c Is Nothing, "", "Cliente: " & c.ApeyNom)
            Case "otros" : Return If(observaciones.StartsWith(prefijo), observaciones.Substring(prefijo.Length), "")
        End Select
        Return ""
    End Function

    ''' <summary>The number the branch's next envelope takes: one past its highest.</summary>
    Public Shared Function getProximoNro(sucursal_id As Integer) As Integer
        Dim sql = "SELECT COALESCE(MAX(CAST(SUBSTRING(nro_guia, 6) AS UNSIGNED)), 0) + 1 FROM mesa_entrada WHERE sucursal_id = @p0"
        Return CInt(dbTABLAS.Comando(sql, ClsVariablesSesion.Instancia.getConn, Nothing, sucursal_id).ExecuteScalar())
    End Function

    ''' <summary>The envelopes of the days from desde to hasta that the branch sent or received.</summary>
    Public Shared Function FillListBySucursalOrigenODestino(desde As Date, hasta As Date, sucursal_id As Integer, conn As MySql.Data.MySqlClient.MySqlConnection) As List(Of mesa_entrada)
        Return FillListBySql("SELECT * FROM mesa_entrada WHERE fecha >= @p0 AND fecha < @p1 AND (sucursal_id = @p2 OR sucursal_destino_id = @p2)",
                             conn, desde.Date, hasta.Date.AddDays(1), sucursal_id)
    End Function

    Public ReadOnly Property vUsuarioNombre As String
        Get
            Return mesa_entrada_seguimiento.NombreUsuario(usuario_id)
        End Get
    End Property

    Public ReadOnly Property vCantidadLineas As Integer
        Get
            Return lst_MesaEntradaLinea.Count
        End Get
    End Property

    Public ReadOnly Property vAnulada As Boolean
        Get
            Return fecha_anulacion <> Nothing
        End Get
    End Property

    ''' <summary>Sent to the session branch and waiting there: a document was last sent to the branch itself (to no user).</summary>
    Public ReadOnly Property vSePuedeRecibir As Boolean
        Get
            Return Not vAnulada AndAlso sucursal_destino_id = ClsVariablesSesion.Instancia.Sucursal.id AndAlso
                lst_MesaEntradaLinea.Exists(Function(l) l.vUltimoEstado = mesa_entrada_seguimiento.ESTADO_ENVIADO AndAlso l.vUltimoSeguimiento.usuario_seguimiento_id = 0)
        End Get
    End Property

    ''' <summary>
    ''' No document has moved since the envelope was made: each keeps at most the movements that
    ''' sending laid down (two when the recipient is a branch, three otherwise), undone ones aside.
    ''' </summary>
    Public ReadOnly Property vPuedeAnularse As Boolean
        Get
            Dim alCrear = If(sucursal_destino_id > 0, 2, 3)
            Return Not vAnulada AndAlso lst_MesaEntradaLinea.TrueForAll(Function(l) l.lst_MesaEntradaSeguimiento.Where(Function(m) Not m.vEstaAnulado).Count <= alCrear)
        End Get
    End Property
End Class
