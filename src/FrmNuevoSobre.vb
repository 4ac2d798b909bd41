' A form that builds a tracked envelope: the user picks a sender and a recipient, adds voucher or
' free-text lines, and saves it all in one transaction, followed by a printable report. On load,
' system parameters decide which sender and recipient buttons are visible and which voucher types
' the search dialog offers. The sender and recipient are held in two untyped fields that each
' sender and recipient button handler writes. ocultarColumnasDgv then adjusts the per-line user
' columns to match them. On send, validation runs first, then EnviarSobre inserts the header,
' lines and tracking movements. The saved record is left in Me.Tag and is also used for the
' report.
Imports System.ComponentModel
Imports modEntidad
Imports modEntities
Imports modEstilos
Imports modFunciones
Imports modReportes

Public Class FrmNuevoSobre
    ''' <summary>
    ''' Wraps the line list for the grid; handlers that add to or change lstMesaEntradaLinea call
    ''' ResetBindings on it so the grid shows the change.
    ''' </summary>
    Private bgs As BindingSource
    ''' <summary>
    ''' Comma-separated names read from a system parameter; CargarCbxRemitente shows a sender button
    ''' for each name found in it.
    ''' </summary>
    Private entidadesRemitente As String
    Private entidadesDestinatario As String
    ''' <summary>
    ''' Declared without a type, so these hold a sucursal, proveedor or cliente, or Nothing, and
    ''' EnviarSobre may turn either into a String. Checks throughout compare GetType with sucursal
    ''' to tell the cases apart.
    ''' </summary>
    Private remitente, destinatario
    Private lblDestinatarioPorDefecto As String = "* seleccione un destinatario *"
    Private lblRemitentePorDefecto As String = "* seleccione un remitente *"
    ''' <summary>
    ''' Backing list of envelope lines; EnviarSobre hands it to the header as its line collection.
    ''' </summary>
    Private lstMesaEntradaLinea As List(Of mesa_entrada_linea)
    ''' <summary>
    ''' Line under the grid cursor, kept by dgv_SelectionChanged so the observation button edits
    ''' that line.
    ''' </summary>
    Private mesaEntradaLineaSel As mesa_entrada_linea
    Private lstTipoComprobante As List(Of ComprobanteAux.TipoComprobante)
    ''' <summary>
    ''' Holds the header being built and the transaction it is saved in; btnEnviar reads its
    ''' MesaEntrada again afterwards to fill the report.
    ''' </summary>
    Private Cls As ClsSeguimientoSobre

    ''' <summary>
    ''' Applies styles and hides both user columns, since no sucursal is chosen yet. Then reads the
    ''' parameters and binds an empty line list to the grid.
    ''' </summary>
    Private Sub FrmNuevoSobre_Load(sender As Object, e As EventArgs) Handles Me.Load
        ClsEstilo.AplicarEstilo(Me, ClsVariablesSesion.Instancia)
        colUsuarioOrigen.Visible = False
        colUsuarioDestino.Visible = False
        mesaEntradaLineaSel = New mesa_entrada_linea
        Cls = New ClsSeguimientoSobre
        Try
            ' Reads the parameter by name, passing a default list of all four entity kinds and an
            ' access level for it.
            entidadesRemitente = parametro.GetValor("ENTIDADES DISPONIBLES COMO REMITENTE PARA SOBRES", "SUCURSAL,PROVEEDOR,CLIENTE,OTROS", "Entidades disponibles para seleccionar como remitente de un sobre. En total son: SUCURSAL,PROVEEDOR,CLIENTE,OTROS", ClsEnumerados.Acceso.Administrador, "")
            entidadesDestinatario = parametro.GetValor("ENTIDADES DISPONIBLES COMO DESTINATARIO PARA SOBRES", "SUCURSAL,PROVEEDOR,CLIENTE,OTROS", "Entidades disponibles para seleccionar como destinatario de un sobre. En total son: SUCURSAL,PROVEEDOR,CLIENTE,OTROS", ClsEnumerados.Acceso.Administrador, "")
            Dim strTiposComprobantes As String = parametro.GetValor("TIPOS DE COMPROBANTES A BUSCAR", "FACTURA,CHEQUE,ORDEN PAGO,RECIBO", "Tipos de comprobantes a buscar por la ventana de búsqueda de comprobantes", ClsEnumerados.Acceso.Administrador, "")
            lstTipoComprobante = New List(Of ComprobanteAux.TipoComprobante)
            ' Tokens are matched by substring after trimming and upper-casing, so "facturas" still
            ' maps to FACTURA. A token is checked in order and only its first match is added,
            ' unknown tokens are skipped, and repeated tokens add the same type twice.
            Dim lstTipos As String() = strTiposComprobantes.Split(",")
            For Each tipo In lstTipos
                tipo = tipo.Trim.ToUpper
                If tipo.Contains("FACTURA") Then
                    lstTipoComprobante.Add(ComprobanteAux.TipoComprobante.FACTURA)
                ElseIf tipo.Contains("CHEQUE") Then
                    lstTipoComprobante.Add(ComprobanteAux.TipoComprobante.CHEQUE)
                ElseIf tipo.Contains("ORDEN PAGO") Then
                    lstTipoComprobante.Add(ComprobanteAux.TipoComprobante.ORDEN_PAGO)
                ElseIf tipo.Contains("RECIBO") Then
                    lstTipoComprobante.Add(ComprobanteAux.TipoComprobante.RECIBO)
                End If
                tipo = Nothing
            Next
        Catch ex As Exception
            MessageBox.Show("Hubo un inconveniente con algunos de los siguientes parámetros del sistema: " & vbCrLf &
                            " - ENTIDADES DISPONIBLES COMO REMITENTE PARA SOBRES" & vbCrLf &
                            " - ENTIDADES DISPONIBLES COMO DESTINATARIO PARA SOBRES" & vbCrLf &
                            " - TIPOS DE COMPROBANTES A BUSCAR" & vbCrLf &
                            ex.Message, "Atención", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
        ' Reached both when no token matched and when the Try failed before the list was created.
        ' In either case the search is limited to FACTURA.
        If lstTipoComprobante Is Nothing OrElse lstTipoComprobante.Count = 0 Then
            MessageBox.Show("El parámetro: TIPOS DE COMPROBANTES A BUSCAR no está configurado correctamente." & vbCrLf &
                            "Sólo se buscaran comprobantes del tipo: FACTURA", "Atención", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            lstTipoComprobante = New List(Of ComprobanteAux.TipoComprobante)
            lstTipoComprobante.Add(ComprobanteAux.TipoComprobante.FACTURA)
        End If

        ' Button visibility depends on the two strings read above.
        CargarCbxRemitente()
        CargarCbxDestinatario()

        bgs = New BindingSource
        lstMesaEntradaLinea = New List(Of mesa_entrada_linea)
        bgs.DataSource = New SortList(Of mesa_entrada_linea)(lstMesaEntradaLinea)
        dgv.DataSource = bgs
    End Sub

    ''' <summary>
    ''' Returns False and shows a message for the first failing rule. Each side needs a chosen
    ''' entity or a visible, non-empty free-text box, and at least one side must be a sucursal. For
    ''' example, cliente to proveedor is rejected, while sucursal to typed text passes.
    ''' </summary>
    Private Function RemitenteYDestinatarioSeleccionadosCorrectamente() As Boolean
        If remitente Is Nothing AndAlso (tbxRemitente.Visible = False OrElse tbxRemitente.Text.Length = 0) Then
            MessageBox.Show("Debe ingresar el remitente del sobre", "Atención", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return False
        ElseIf destinatario Is Nothing AndAlso (tbxDestinatario.Visible = False OrElse tbxDestinatario.Text.Length = 0) Then
            MessageBox.Show("Debe ingresar el destinatario del sobre", "Atención", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return False
        ElseIf (destinatario Is Nothing OrElse destinatario.GetType <> GetType(sucursal)) AndAlso (remitente Is Nothing OrElse remitente.GetType <> GetType(sucursal)) Then
            MessageBox.Show("El remitente o el destinatario debe ser la sucursal logueada.", "Atención", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return False
        Else
            Return True
        End If
    End Function
    ''' <summary>
    ''' Only button visibility changes; the matching is by substring on the upper-cased parameter.
    ''' </summary>
    Private Sub CargarCbxRemitente()
        Dim s As String = entidadesRemitente.ToUpper
        btnRemitenteSucursal.Visible = s.Contains("SUCURSAL")
        btnRemitenteProveedor.Visible = s.Contains("PROVEEDOR")
        btnRemitenteCliente.Visible = s.Contains("CLIENTE")
        btnRemitenteOtros.Visible = s.Contains("OTROS")
        s = Nothing
    End Sub
    Private Sub CargarCbxDestinatario()
        Dim s As String = entidadesDestinatario.ToUpper
        btnDestinatarioSucursal.Visible = s.Contains("SUCURSAL")
        btnDestinatarioProveedor.Visible = s.Contains("PROVEEDOR")
        btnDestinatarioCliente.Visible = s.Contains("CLIENTE")
        btnDestinatarioOtros.Visible = s.Contains("OTROS")
        s = Nothing
    End Sub
    ''' <summary>
    ''' Switches the sender area back from free-text mode to the label; choosing an entity button
    ''' calls this before setting remitente.
    ''' </summary>
    Private Sub ocultarTbxRemitente()
        If tbxRemitente.Visible = True Then
            tbxRemitente.Visible = False
            lblRemitente.Visible = True
        End If
    End Sub
    Private Sub ocultarTbxDestinatario()
        If tbxDestinatario.Visible = True Then
            tbxDestinatario.Visible = False
            lblDestinatario.Visible = True
        End If
    End Sub
    ''' <summary>
    ''' Origin and destination user columns apply only to a side that is a sucursal. Whenever either
    ''' column is hidden, every line has that user reset to a new empty usuario with id 0, so users
    ''' picked earlier are not saved after the side changes.
    ''' </summary>
    Private Sub ocultarColumnasDgv()
        If destinatario IsNot Nothing AndAlso destinatario.GetType Is GetType(sucursal) Then
            colUsuarioDestino.Visible = True
        Else
            colUsuarioDestino.Visible = False
        End If
        If remitente IsNot Nothing AndAlso remitente.GetType Is GetType(sucursal) Then
            colUsuarioOrigen.Visible = True
        Else
            colUsuarioOrigen.Visible = False
        End If
        If colUsuarioOrigen.Visible = False OrElse colUsuarioDestino.Visible = False Then
            For Each item In lstMesaEntradaLinea
                If colUsuarioOrigen.Visible = False Then
                    item.Usuario = New usuario
                    item.usuario_id = 0
                End If
                If colUsuarioDestino.Visible = False Then
                    item.UsuarioDestino = New usuario
                    item.usuario_destino_id = 0
                End If
            Next
            ' Refreshes the grid after the lines were changed directly in the backing list.
            bgs.ResetBindings(False)
        End If
    End Sub
    ''' <summary>
    ''' Builds a new header each time, so a retry after a failure starts clean. It runs inside a
    ''' transaction started by IniciarTrn: on success it commits and stores the header in Me.Tag,
    ''' and on failure it rolls back and rethrows with the original message appended.
    ''' </summary>
    Private Sub EnviarSobre(sucursalIntermediaId As Integer)
        Cls.MesaEntrada = New mesa_entrada
        ' In free-text mode the typed text replaces the field, so setOrigenYDestinoEnMesaEntrada
        ' receives a String for that side.
        If tbxRemitente.Visible = True Then remitente = tbxRemitente.Text
        If tbxDestinatario.Visible = True Then destinatario = tbxDestinatario.Text
        Cls.setOrigenYDestinoEnMesaEntrada(remitente, destinatario)

        With Cls.MesaEntrada
            .EstadoFila = "N"c
            .fecha = ClsVariablesSesion.Instancia.FechaHora
            .Sucursal = ClsVariablesSesion.Instancia.Sucursal
            .sucursal_id = ClsVariablesSesion.Instancia.Sucursal.id
            .Usuario = ClsVariablesSesion.Instancia.Usuario
            .usuario_id = ClsVariablesSesion.Instancia.Usuario.id
            ' Guide number is the session branch id and the next number from
            ' mesa_entrada.getProximoNro for that branch, joined by a hyphen, each passed through
            ' CerosAIzq with widths 4 and 8.
            .nro_guia = FuncUtiles.CerosAIzq(ClsVariablesSesion.Instancia.Sucursal.id, 4, 0, True) & "-" & FuncUtiles.CerosAIzq(mesa_entrada.getProximoNro(ClsVariablesSesion.Instancia.Sucursal.id), 8, "0", True)
            .lst_MesaEntradaLinea = lstMesaEntradaLinea
        End With
        ' Started outside the Try; every insert below uses the transaction reached through
        ' Cls.gettrn.
        Cls.IniciarTrn()
        Try
            Cls.InsertUpdateMesaEntrada()
            Dim mesaEntrada As mesa_entrada = Cls.MesaEntrada
            ' Every envelope first gets a CREADO movement at the session branch and user.
            Cls.InsertMovimientos(mesa_entrada_seguimiento.ESTADO_CREADO, 0, 0, ClsVariablesSesion.Instancia.Sucursal.id, ClsVariablesSesion.Instancia.Usuario.id, False)
            ' When the sender is not a sucursal and the recipient branch id is positive, the
            ' envelope is recorded as RECIBIDO at that branch.
            If Not mesaEntrada.getAdicional("remitente").Equals("sucursal") AndAlso mesaEntrada.sucursal_destino_id > 0 Then
                Cls.InsertMovimientos(mesa_entrada_seguimiento.ESTADO_RECIBIDO, 0, 0, mesaEntrada.sucursal_destino_id, 0, True)
            ElseIf mesaEntrada.sucursal_id > 0 AndAlso mesaEntrada.sucursal_destino_id = 0 Then
                'si no es una sucursal quiere decir que es un cliente, los últimos dos estado se repite en el mesa ST y en el detalle
                If (mesaEntrada.cliente_destino_id > 0) Then
                    ' A non-branch recipient gets both ENVIADO and ENTREGADO at once, tagged with
                    ' the client id, the provider id, or neither for typed text.
                    Cls.InsertMovimientos(mesa_entrada_seguimiento.ESTADO_ENVIADO, mesaEntrada.cliente_destino_id, 0, 0, 0, True)
                    Cls.InsertMovimientos(mesa_entrada_seguimiento.ESTADO_ENTREGADO, mesaEntrada.cliente_destino_id, 0, 0, 0, True)
                ElseIf (mesaEntrada.proveedor_destino_id > 0) Then
                    Cls.InsertMovimientos(mesa_entrada_seguimiento.ESTADO_ENVIADO, 0, mesaEntrada.proveedor_destino_id, 0, 0, True)
                    Cls.InsertMovimientos(mesa_entrada_seguimiento.ESTADO_ENTREGADO, 0, mesaEntrada.proveedor_destino_id, 0, 0, True)
                Else
                    Cls.InsertMovimientos(mesa_entrada_seguimiento.ESTADO_ENVIADO, 0, 0, 0, 0, True)
                    Cls.InsertMovimientos(mesa_entrada_seguimiento.ESTADO_ENTREGADO, 0, 0, 0, 0, True)
                End If
            ElseIf mesaEntrada.sucursal_id > 0 AndAlso mesaEntrada.sucursal_destino_id > 0 Then
                'Si llegó hasta aquí es porque es un envió de sobre de una sucursal a otra
                Cls.InsertMovimientos(mesa_entrada_seguimiento.ESTADO_ENVIADO, 0, 0, mesaEntrada.sucursal_destino_id, 0, True)
            End If
            mesaEntrada = Nothing
            ' Commit comes after all movements, so a failure in any insert above rolls back the
            ' header too.
            Cls.gettrn.Commit()
            Me.Tag = Cls.MesaEntrada
        Catch ex As Exception
            Cls.gettrn.Rollback()
            Throw New Exception("No se pudo realizar la transacción." & vbCrLf & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Sending is possible only once the grid has at least one line.
    ''' </summary>
    Private Sub dgv_DataBindingComplete(sender As Object, e As DataGridViewBindingCompleteEventArgs) Handles dgv.DataBindingComplete
        btnEnviar.Enabled = dgv.RowCount > 0
    End Sub
    ''' <summary>
    ''' Enables the context menu items on each opening. Remove and per-line user items need a bound
    ''' current row. The observation item also needs exactly one selected row, and each user item
    ''' needs its side of the envelope to be a sucursal.
    ''' </summary>
    Private Sub cms_Opening(sender As Object, e As CancelEventArgs) Handles cms.Opening
        ' Tooltips are cleared first so an explanation from an earlier opening does not stay.
        btnAgregarDestinoLinea.ToolTipText = ""
        btnAgregarOrigenLinea.ToolTipText = ""
        If dgv.CurrentRow IsNot Nothing AndAlso dgv.CurrentRow.DataBoundItem IsNot Nothing Then
            btnQuitarLinea.Enabled = True
            btnAgregarObservacion.Enabled = dgv.SelectedRows.Count = 1

            If remitente IsNot Nothing AndAlso remitente.GetType = GetType(sucursal) Then
                btnAgregarOrigenLinea.Enabled = True
            Else
                btnAgregarOrigenLinea.Enabled = False
                btnAgregarOrigenLinea.ToolTipText = "Para seleccionar un usuario el destinatario del sobre debe ser una sucursal."
            End If

            If destinatario IsNot Nothing AndAlso destinatario.GetType = GetType(sucursal) Then
                btnAgregarDestinoLinea.Enabled = True
            Else
                btnAgregarDestinoLinea.Enabled = False
                btnAgregarDestinoLinea.ToolTipText = "Para seleccionar un usuario el destinatario del sobre debe ser una sucursal."
            End If
        Else
            btnQuitarLinea.Enabled = False
            btnAgregarDestinoLinea.Enabled = False
            btnAgregarOrigenLinea.Enabled = False
            btnAgregarObservacion.Enabled = False
        End If
    End Sub
    ''' <summary>
    ''' Rows with no bound item, such as an empty grid, set the field to Nothing.
    ''' </summary>
    Private Sub dgv_SelectionChanged(sender As Object, e As EventArgs) Handles dgv.SelectionChanged
        If dgv.CurrentRow IsNot Nothing Then mesaEntradaLineaSel = dgv.CurrentRow.DataBoundItem
    End Sub
    ''' <summary>
    ''' A sucursal sender is always the session branch; the label shows its number and name.
    ''' </summary>
    Private Sub btnRemitenteSucursal_Click(sender As Object, e As EventArgs) Handles btnRemitenteSucursal.Click
        ocultarTbxRemitente()
        remitente = ClsVariablesSesion.Instancia.Sucursal
        lblRemitente.Text = "Sucursal: " & CType(remitente, sucursal).nro & " - " & CType(remitente, sucursal).nombre
        ocultarColumnasDgv()
    End Sub
    Private Sub btnRemitenteProveedor_Click(sender As Object, e As EventArgs) Handles btnRemitenteProveedor.Click
        Dim dlg As New DlgProveedor
        ocultarTbxRemitente()
        ' Cancelling or returning no selection clears the sender and restores the placeholder
        ' label.
        If dlg.ShowDialog() = DialogResult.OK AndAlso dlg.Tag IsNot Nothing Then
            remitente = dlg.Tag
            lblRemitente.Text = "Proveedor: " & CType(remitente, proveedor).fnombre
        Else
            remitente = Nothing
            lblRemitente.Text = lblRemitentePorDefecto
        End If
        ocultarColumnasDgv()
    End Sub
    Private Sub btnRemitenteCliente_Click(sender As Object, e As EventArgs) Handles btnRemitenteCliente.Click
        Dim DlgClientes As New DlgCliente
        ocultarTbxRemitente()
        If DlgClientes.ShowDialog() = DialogResult.OK AndAlso DlgClientes.Tag IsNot Nothing Then
            remitente = DlgClientes.Tag
            lblRemitente.Text = "Cliente: " & CType(remitente, cliente).ApeyNom & vbCrLf &
                                "DNI: " & CType(remitente, cliente).nro_documento
        Else
            remitente = Nothing
            lblRemitente.Text = lblRemitentePorDefecto
        End If
        ocultarColumnasDgv()
    End Sub
    ''' <summary>
    ''' Free-text mode: the label is swapped for the text box with a prompt already selected, so
    ''' typing replaces it. remitente is cleared, and EnviarSobre later uses the box text.
    ''' </summary>
    Private Sub btnRemitenteOtros_Click(sender As Object, e As EventArgs) Handles btnRemitenteOtros.Click
        lblRemitente.Visible = False
        tbxRemitente.Visible = True
        tbxRemitente.Text = "* Ingrese el remitente"
        remitente = Nothing
        ' Clearing the sender hides the origin user column and resets those users on every line.
        ocultarColumnasDgv()
        tbxRemitente.Focus()
        tbxRemitente.SelectAll()
    End Sub

    Private Sub btnDestinatarioSucursal_Click(sender As Object, e As EventArgs) Handles btnDestinatarioSucursal.Click
        Dim dlg As DlgSucursal
        ' With a branch sender, the dialog offers every branch except the session one. Otherwise
        ' it offers only the session branch, which must then be the recipient.
        If remitente IsNot Nothing AndAlso remitente.GetType = GetType(sucursal) Then
            dlg = New DlgSucursal(False, ClsEnumerados.Instancia.lst_Sucursal.FindAll(Function(x) x.id <> ClsVariablesSesion.Instancia.Sucursal.id))
        Else
            dlg = New DlgSucursal(False, New List(Of sucursal)(New sucursal() {ClsVariablesSesion.Instancia.Sucursal}))
        End If
        ocultarTbxDestinatario()
        ' Unlike the other pickers, the result is not checked for a Nothing Tag before the cast to
        ' sucursal.
        If dlg.ShowDialog() = DialogResult.OK Then
            destinatario = dlg.Tag
            lblDestinatario.Text = "Sucursal: " & CType(destinatario, sucursal).nro & " - " & CType(destinatario, sucursal).nombre
        Else
            destinatario = Nothing
            lblDestinatario.Text = lblDestinatarioPorDefecto
        End If
        ocultarColumnasDgv()
    End Sub
    Private Sub btnDestinatarioProveedor_Click(sender As Object, e As EventArgs) Handles btnDestinatarioProveedor.Click
        Dim dlg As New DlgProveedor
        ocultarTbxDestinatario()
        If dlg.ShowDialog() = DialogResult.OK AndAlso dlg.Tag IsNot Nothing Then
            destinatario = dlg.Tag
            lblDestinatario.Text = "Proveedor: " & CType(destinatario, proveedor).razon_social
        Else
            destinatario = Nothing
            lblDestinatario.Text = lblDestinatarioPorDefecto
        End If
        ocultarColumnasDgv()
    End Sub
    Private Sub btnDestinatarioCliente_Click(sender As Object, e As EventArgs) Handles btnDestinatarioCliente.Click
        Dim dlg As New DlgCliente
        ocultarTbxDestinatario()

        If dlg.ShowDialog() = DialogResult.OK AndAlso dlg.Tag IsNot Nothing Then
            destinatario = dlg.Tag
            lblDestinatario.Text = "Cliente: " & CType(destinatario, cliente).ApeyNom & vbCrLf &
                                "DNI: " & CType(destinatario, cliente).nro_documento
        Else
            destinatario = Nothing
            lblDestinatario.Text = lblDestinatarioPorDefecto
        End If
        ocultarColumnasDgv()
    End Sub
    ''' <summary>
    ''' Same free-text switch as the sender's, applied to the recipient side.
    ''' </summary>
    Private Sub btnDestinatarioOtros_Click(sender As Object, e As EventArgs) Handles btnDestinatarioOtros.Click
        lblDestinatario.Visible = False
        tbxDestinatario.Visible = True
        tbxDestinatario.Text = "* Ingrese el destinatario"
        destinatario = Nothing
        ocultarColumnasDgv()
        tbxDestinatario.Focus()
        tbxDestinatario.SelectAll()
    End Sub

    ''' <summary>
    ''' Each voucher selected in the dialog becomes one new line. The voucher text goes into
    ''' mercaderia, the process id and number are taken from the voucher, and both quantities are
    ''' set to 1.
    ''' </summary>
    Private Sub btnBuscarComprobante_Click(sender As Object, e As EventArgs) Handles btnBuscarComprobante.Click
        Dim dlg As New DlgComprobante(True, True, lstTipoComprobante)
        If dlg.ShowDialog = DialogResult.OK Then
            For Each item In CType(dlg.Tag, List(Of ComprobanteAux))
                Dim ml As New mesa_entrada_linea
                ml.comprobanteAux = item
                ml.mercaderia = item.vComprobante
                ml.Proceso = Nothing
                ml.proceso_id = item.getProcesoId
                ml.nro_comprobante = item.getNroComprobante
                ml.cantidad_real = 1
                ml.cantidad_registrada = 1
                lstMesaEntradaLinea.Add(ml)
            Next
            bgs.ResetBindings(False)
        End If
    End Sub
    ''' <summary>
    ''' Removes the row under the cursor through the binding source, which also updates the bound
    ''' list.
    ''' </summary>
    Private Sub btnQuitarLinea_Click(sender As Object, e As EventArgs) Handles btnQuitarLinea.Click
        bgs.RemoveCurrent()
        bgs.ResetBindings(False)
    End Sub
    Private Sub btnAgregarObservacion_Click(sender As Object, e As EventArgs) Handles btnAgregarObservacion.Click
        ' The input length is capped by the maximum character length of the observaciones column
        ' of mesa_entrada_linea, read from the table's column metadata.
        Dim dlg As New FrmIngresarObservacion("Observación", "Ingresar Observación:", mesaEntradaLineaSel.observaciones, dbTABLAS.get_lstColumnas("mesa_entrada_linea").Find(Function(x) x.COLUMN_NAME.Equals("observaciones")).CHARACTER_MAXIMUM_LENGTH)
        ClsEstilo.AplicarEstilo(dlg, ClsVariablesSesion.Instancia)
        If dlg.ShowDialog = DialogResult.OK Then
            mesaEntradaLineaSel.observaciones = dlg.Tag
            ' Only the current item is refreshed, since only the selected line changed.
            bgs.ResetCurrentItem()
        End If
    End Sub
    ''' <summary>
    ''' The chosen user is assigned to every selected row. Cancelling the dialog clears the origin
    ''' user on those rows instead of leaving them unchanged.
    ''' </summary>
    Private Sub btnAgregarOrigenLinea_Click(sender As Object, e As EventArgs) Handles btnAgregarOrigenLinea.Click
        Dim dlg As New DlgUsuarios(ClsVariablesSesion.Instancia)
        If dlg.ShowDialog = DialogResult.OK Then
            For Each item As DataGridViewRow In dgv.SelectedRows
                CType(item.DataBoundItem, mesa_entrada_linea).Usuario = dlg.Tag
                CType(item.DataBoundItem, mesa_entrada_linea).usuario_id = CType(dlg.Tag, usuario).id
            Next
        Else
            For Each item As DataGridViewRow In dgv.SelectedRows
                CType(item.DataBoundItem, mesa_entrada_linea).Usuario = New usuario
                CType(item.DataBoundItem, mesa_entrada_linea).usuario_id = 0
            Next
        End If
        bgs.ResetBindings(False)
    End Sub
    ''' <summary>
    ''' Same as the origin handler, but it writes the destination user and id.
    ''' </summary>
    Private Sub btnAgregarDestinoLinea_Click(sender As Object, e As EventArgs) Handles btnAgregarDestinoLinea.Click
        Dim dlg As New DlgUsuarios(ClsVariablesSesion.Instancia)
        If dlg.ShowDialog = DialogResult.OK Then
            For Each item As DataGridViewRow In dgv.SelectedRows
                CType(item.DataBoundItem, mesa_entrada_linea).UsuarioDestino = dlg.Tag
                CType(item.DataBoundItem, mesa_entrada_linea).usuario_destino_id = CType(dlg.Tag, usuario).id
            Next
        Else
            For Each item As DataGridViewRow In dgv.SelectedRows
                CType(item.DataBoundItem, mesa_entrada_linea).UsuarioDestino = New usuario
                CType(item.DataBoundItem, mesa_entrada_linea).usuario_destino_id = 0
            Next
        End If
        bgs.ResetBindings(False)
    End Sub
    ''' <summary>
    ''' Adds a free-text line with input capped at 600 characters. The text is stored both as the
    ''' ComprobanteAux comprobante and as mercaderia, with quantities 1, and the line has no process
    ''' or voucher number.
    ''' </summary>
    Private Sub btnAgregarOtros_Click(sender As Object, e As EventArgs) Handles btnAgregarOtros.Click
        Dim dlg As New FrmIngresarObservacion("Observación", "Ingresar Observación:", "", 600)
        ClsEstilo.AplicarEstilo(dlg, ClsVariablesSesion.Instancia)
        If dlg.ShowDialog = DialogResult.OK Then
            Dim compAux As ComprobanteAux = New ComprobanteAux
            Dim ml As mesa_entrada_linea = New mesa_entrada_linea
            compAux.comprobante = CStr(dlg.Tag)
            ml.comprobanteAux = compAux
            ml.EstadoFila = "N"c
            ml.mercaderia = compAux.comprobante
            ml.cantidad_real = 1
            ml.cantidad_registrada = 1
            lstMesaEntradaLinea.Add(ml)
            bgs.ResetBindings(False)
        End If
    End Sub

    ''' <summary>
    ''' Shared by the plain send button and btnEnviarA, told apart by the sender's Name. After
    ''' validation, the envelope is saved and its report shown. The form then closes with OK, or
    ''' with Cancel after showing the error if saving failed.
    ''' </summary>
    Private Sub btnEnviar_ButtonClick(sender As Object, e As EventArgs) Handles btnEnviar.ButtonClick, btnEnviarA.Click
        If RemitenteYDestinatarioSeleccionadosCorrectamente() Then
            Try
                ' Only sides that are a sucursal are offered as the intermediate branch; by
                ' validation there is at least one.
                Dim lstSucursales As New List(Of sucursal)
                If remitente IsNot Nothing AndAlso remitente.GetType = GetType(sucursal) Then
                    lstSucursales.Add(remitente)
                End If
                If destinatario IsNot Nothing AndAlso destinatario.GetType = GetType(sucursal) Then
                    lstSucursales.Add(destinatario)
                End If
                Dim dlg As New DlgSucursal(False, lstSucursales)
                ' The late-bound sender is compared by Name. Only the btnEnviarA path asks for a
                ' branch, and cancelling there still sends, with id 0.
                If sender.Name = btnEnviarA.Name Then
                    If dlg.ShowDialog() = DialogResult.OK Then
                        EnviarSobre(CType(dlg.Tag, sucursal).id)
                    Else
                        EnviarSobre(0)
                    End If
                Else
                    EnviarSobre(0)
                End If

                MessageBox.Show("El sobre se registró correctamente", "Exito", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Dim dlgr As New FrmConsultaReports
                Dim rpt As New rptSobre
                ' The report is filled from the header kept in Cls after the commit.
                rpt.CargarDatos(Cls.MesaEntrada, False)
                dlgr.ReportViewer1.Report = rpt
                dlgr.ReportViewer1.RefreshReport()
                dlgr.ShowDialog()
                Me.DialogResult = DialogResult.OK
            Catch ex As Exception
                Me.DialogResult = DialogResult.Cancel
                MessageBox.Show(ex.Message, "Atención", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End Try
            ' Closes after a validation pass whether saving succeeded or not; a failed validation
            ' keeps the form open.
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' Clears Tag so the caller gets no envelope along with Cancel.
    ''' </summary>
    Private Sub btnCancelar_Click(sender As Object, e As EventArgs) Handles btnCancelar.Click
        Me.Tag = Nothing
        Me.DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub

    ''' <summary>
    ''' Runs when the sender menu is opened. It disables the sucursal option when the recipient is
    ''' already the session branch, because a sucursal sender is always the session branch and would
    ''' match the recipient.
    ''' </summary>
    Private Sub btnRemitente_Click(sender As Object, e As EventArgs) Handles btnRemitente.Click
        btnRemitenteSucursal.Enabled = True
        btnRemitenteSucursal.ToolTipText = ""
        If destinatario IsNot Nothing AndAlso destinatario.GetType = GetType(sucursal) AndAlso CType(destinatario, sucursal).id = ClsVariablesSesion.Instancia.Sucursal.id Then
            btnRemitenteSucursal.Enabled = False
            btnRemitenteSucursal.ToolTipText = "La sucursal fue seleccionada como destinataria del sobre."
        End If
    End Sub
End Class
