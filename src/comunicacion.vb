' Records incoming items and their tracking: a mesa_entrada header and its lines are saved, the
' sender and recipient are set from entity objects or free text, and a mesa_entrada_seguimiento
' row is inserted per line for each status movement. Every save goes through getConn and gettrn,
' so all writes in one call share the same connection and transaction. The MesaEntrada property
' holds the header that the other methods read and write. Movement rows copy each line's id when
' they are built, so lines should be saved with InsertUpdateMesaEntrada before movements are
' logged.
Imports modEntities

Public Class ClsSeguimientoSobre
    Inherits ClsMain
    Private _MesaEntrada As mesa_entrada
    ''' <summary>
    ''' Created on first read, so the getter never returns Nothing; a Set to Nothing is replaced by
    ''' a new empty instance at the next read.
    ''' </summary>
    Public Property MesaEntrada() As mesa_entrada
        Get
            If (_MesaEntrada Is Nothing) Then
                _MesaEntrada = New mesa_entrada
            End If
            Return _MesaEntrada
        End Get
        Set(ByVal value As mesa_entrada)
            _MesaEntrada = value
        End Set
    End Property

    Sub InsertMovimientos(estadoMovimiento As String _
                          , cliente_id As Integer _
                          , proveedor_id As Integer _
                          , sucursal_id As Integer _
                          , usuario_id As Integer _
                          , incrementarSegundos As Boolean)

        Dim mesaEntradaSeguimiento As mesa_entrada_seguimiento

        ' Builds one tracking row per line of the current header; a header with no lines inserts
        ' nothing.
        For Each mesaEntradaLinea In MesaEntrada.lst_MesaEntradaLinea


            mesaEntradaSeguimiento = New mesa_entrada_seguimiento

            With mesaEntradaSeguimiento
                .estado = estadoMovimiento
                .EstadoFila = "N"
                .fechahora = ClsVariablesSesion.Instancia.FechaHora
                .mesa_entrada_linea_id = mesaEntradaLinea.id
                .Mesa_entrada_linea = mesaEntradaLinea
                .Sucursal = ClsVariablesSesion.Instancia.Sucursal
                .sucursal_id = ClsVariablesSesion.Instancia.Sucursal.id
                .Usuario = ClsVariablesSesion.Instancia.Usuario
                .usuario_id = ClsVariablesSesion.Instancia.Usuario.id

                ' Only one target is stored, by priority: cliente, then proveedor, then sucursal.
                ' For example, cliente_id 5 with proveedor_id 3 stores only cliente_id 5.
                ' usuario_id is kept only alongside a sucursal target, and values of zero or less
                ' leave every target unset.
                If cliente_id > 0 Then
                    .cliente_id = cliente_id
                ElseIf proveedor_id > 0 Then
                    .proveedor_id = proveedor_id
                ElseIf sucursal_id > 0 Then
                    .sucursal_seguimiento_id = sucursal_id

                    If usuario_id > 0 Then
                        .usuario_seguimiento_id = usuario_id
                    End If

                End If

            End With

            mesaEntradaSeguimiento.Insert(getConn, gettrn)

            ' Only this batch method offers the seconds increment; the single-line variant never
            ' calls IncrementarSegundos.
            If incrementarSegundos Then
                mesaEntradaSeguimiento.IncrementarSegundos(getConn, gettrn)
            End If

        Next

    End Sub

    ''' <summary>
    ''' Applies the same field and target rules as InsertMovimientos, but to one given line instead
    ''' of every line of MesaEntrada.
    ''' </summary>
    Sub InsertMovimientosMesaEntradaLinea(ByRef mesaEntradaLinea As mesa_entrada_linea _
                                         , estadoMovimiento As String _
                                         , cliente_id As Integer _
                                         , proveedor_id As Integer _
                                         , sucursal_id As Integer _
                                         , usuario_id As Integer)

        Dim mesaEntradaSeguimiento As mesa_entrada_seguimiento

        mesaEntradaSeguimiento = New mesa_entrada_seguimiento

        With mesaEntradaSeguimiento
            .estado = estadoMovimiento
            .EstadoFila = "N"
            .fechahora = ClsVariablesSesion.Instancia.FechaHora
            .mesa_entrada_linea_id = mesaEntradaLinea.id
            .Mesa_entrada_linea = mesaEntradaLinea
            .Sucursal = ClsVariablesSesion.Instancia.Sucursal
            .sucursal_id = ClsVariablesSesion.Instancia.Sucursal.id
            .Usuario = ClsVariablesSesion.Instancia.Usuario
            .usuario_id = ClsVariablesSesion.Instancia.Usuario.id

            If cliente_id > 0 Then
                .cliente_id = cliente_id
            ElseIf proveedor_id > 0 Then
                .proveedor_id = proveedor_id
            ElseIf sucursal_id > 0 Then
                .sucursal_seguimiento_id = sucursal_id

                If usuario_id > 0 Then
                    .usuario_seguimiento_id = usuario_id
                End If

            End If

        End With

        mesaEntradaSeguimiento.Insert(getConn, gettrn)

        ' Also appends the new row to the line's in-memory list, which InsertMovimientos does not
        ' do.
        mesaEntradaLinea.lst_MesaEntradaSeguimiento.Add(mesaEntradaSeguimiento)

    End Sub

    Sub InsertUpdateMesaEntrada()
        With MesaEntrada

            ' An id of 0 inserts and a positive id updates; a negative id skips the header save,
            ' but its lines are still processed.
            If .id = 0 Then
                .Insert(getConn, gettrn)
            ElseIf .id > 0 Then
                .Update(getConn, gettrn)
            End If

            For Each mel In .lst_MesaEntradaLinea

                ' Assigned after the header save, so each line takes whatever id the header holds
                ' once Insert or Update returns.
                mel.mesa_entrada_id = .id

                ' Any nonzero id, negative ones included, is treated as an existing line and
                ' updated.
                If mel.id = 0 Then

                    mel.Insert(getConn, gettrn)

                Else

                    mel.Update(getConn, gettrn)

                End If

            Next

        End With
    End Sub

    'destinatario y remitente pueden ser del tipo cliente, proveedor o sucursal
    Public Sub setOrigenYDestinoEnMesaEntrada(remitente As Object, destinatario As Object)


        With MesaEntrada

            ' Uses an exact type comparison, so a derived type or any other type matches no branch
            ' and leaves the fields unchanged. A Nothing argument fails on the GetType call.
            If remitente.GetType() = GetType(sucursal) Then

                .Sucursal = remitente
                .sucursal_id = .Sucursal.id
                .setAdicional("remitente", "sucursal")

            ElseIf remitente.GetType() = GetType(proveedor) Then

                .Proveedor = remitente
                .proveedor_id = .Proveedor.id
                .setAdicional("remitente", "proveedor")

            ElseIf remitente.GetType() = GetType(cliente) Then

                .Cliente = remitente
                .cliente_id = .Cliente.id
                .setAdicional("remitente", "cliente")

            ElseIf remitente.GetType() = GetType(String) Then

                'no tiene entidad asignada, el remitente no esta en la base de datos
                .observaciones = "Remitente: " & remitente
                .setAdicional("remitente", "otros")

            End If

            If destinatario.GetType() = GetType(sucursal) Then

                .SucursalDestino = destinatario
                .sucursal_destino_id = .SucursalDestino.id
                .setAdicional("destinatario", "sucursal")

            ElseIf destinatario.GetType() = GetType(proveedor) Then

                .ProveedorDestino = destinatario
                .proveedor_destino_id = .ProveedorDestino.id
                .setAdicional("destinatario", "proveedor")

            ElseIf destinatario.GetType() = GetType(cliente) Then

                .ClienteDestino = destinatario
                .cliente_destino_id = .ClienteDestino.id
                .setAdicional("destinatario", "cliente")

            ElseIf destinatario.GetType() = GetType(String) Then

                ' When both arguments are strings, this replaces the remitente text written above,
                ' so observaciones keeps only the destinatario text.
                .observaciones = "Destinatario: " & destinatario
                .setAdicional("destinatario", "otros")

            End If

        End With


    End Sub


End Class
