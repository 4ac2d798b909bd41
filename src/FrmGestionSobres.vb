' Manages envelopes (mesa_entrada) and the documents they carry (mesa_entrada_linea) for the
' session's branch. Buscar loads the branch's envelopes for a date range on a worker task. Filtrar
' then narrows them in memory by direction, state, envelope or voucher number, and the user's
' role. Three grids cascade from envelope to documents to movements: selecting a row stores the
' entity in sobreSel or documentoSel, and each CargarReset method rebuilds the grid below from
' that selection. Context-menu Opening handlers enable actions from the selection's state, and
' each action writes new or annulled movements through Cls in one transaction before the grids are
' rebuilt.
Imports modEntities
Imports modEstilos
Imports modFunciones
Imports modReportes
Imports Telerik.Reporting
Imports Telerik.ReportViewer.WinForms
Imports MySql.Data.MySqlClient

Public Class FrmGestionSobres

#Region "Atributos"
    ''' <summary>
    ''' bgsSobre feeds dgvSobre and bgsDocumento feeds dgvDocumento; dgvMovimientos is bound
    ''' directly in CargarResetDgvMovimiento without a BindingSource.
    ''' </summary>
    Private bgsSobre, bgsDocumento As BindingSource
    ''' <summary>
    ''' Every envelope loaded by the last Buscar. Filtering always starts from this list, so
    ''' changing a combo or a number box refilters without touching the database.
    ''' </summary>
    Private lstSobre As List(Of mesa_entrada)
    ''' <summary>
    ''' Result of the last Filtrar, ordered by fecha newest first; its items are the same objects
    ''' held in lstSobre.
    ''' </summary>
    Private lstSobreFiltrados As List(Of mesa_entrada)
    Private lstDocumento As List(Of mesa_entrada_linea)
    Private lstMovimiento As List(Of mesa_entrada_seguimiento)
    ''' <summary>
    ''' The current envelope, document and movement start as blank new entities rather than Nothing,
    ''' so the menu handlers can test id &gt; 0 and CargarResetBgsDocumento can read
    ''' sobreSel.lst_MesaEntradaLinea even when no row is selected.
    ''' </summary>
    Private sobreSel As mesa_entrada
    Private documentoSel As mesa_entrada_linea
    Private movimientoSel As mesa_entrada_seguimiento
    'Atributos para el combo de tipos
    Private TIPO_TODOS As String = "TODOS"
    Private TIPO_ENTRANTES As String = "ENTRANTES"
    Private TIPO_SALIENTES As String = "SALIENTES"
    ''' <summary>
    ''' Transaction helper shared by all write methods: IniciarTrn opens the transaction that gettrn
    ''' returns, and each write method commits or rolls back that same transaction.
    ''' </summary>
    Private Cls As ClsSeguimientoSobre
    ''' <summary>
    ''' Set once in Load. When False, Filtrar keeps only envelopes and documents where the session
    ''' user is the sender or the recipient.
    ''' </summary>
    Private FLAG_TIENE_ROL_DE_MESA_DE_ENTRADA As Boolean
    ''' <summary>
    ''' Captured from dgvSobre in Load and used by tacharDocumentosRechazados to restore the font of
    ''' document rows that are not struck out.
    ''' </summary>
    Private fuentePorDefecto As DataGridViewCellStyle
#End Region

#Region "Eventos"
    ''' <summary>
    ''' Order matters here: lists, selections and binding sources are created before the combos get
    ''' their data, and the first Buscar runs last, once the date pickers and both combos hold
    ''' values.
    ''' </summary>
    Private Sub FrmGestionSobres_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ClsEstilo.AplicarEstilo(Me, ClsVariablesSesion.Instancia)
        Cls = New ClsSeguimientoSobre
        fuentePorDefecto = dgvSobre.DefaultCellStyle
        'permiso del usuario
        Dim frm = New FrmNuevoSobre
        ' A user counts as mesa de entrada when one of their roles grants the form whose
        ' nombre_form equals the Name of FrmNuevoSobre; the instance above exists only to read
        ' that Name.
        FLAG_TIENE_ROL_DE_MESA_DE_ENTRADA = ClsVariablesSesion.Instancia.Usuario.lst_UsuarioRol.Exists(Function(x) x.Rol.lst_FormularioRol.Exists(Function(y) y.Formulario.nombre_form.Equals(frm.Name)))
        'Instanciamos las listas
        lstSobre = New List(Of mesa_entrada)
        lstSobreFiltrados = New List(Of mesa_entrada)
        lstDocumento = New List(Of mesa_entrada_linea)
        lstMovimiento = New List(Of mesa_entrada_seguimiento)
        sobreSel = New mesa_entrada
        documentoSel = New mesa_entrada_linea
        movimientoSel = New mesa_entrada_seguimiento
        'Instanciamos los bgs
        bgsSobre = New BindingSource
        bgsDocumento = New BindingSource
        'Enlazamos al las fuentes
        dgvSobre.DataSource = bgsSobre
        dgvDocumento.
            DataSource = bgsDocumento
        'Establecemos los valores de los filtros de fecha
        dtpDesde.Value = ClsVariablesSesion.Instancia.FechaHoy.AddDays(-10)
        dtpHasta.Value = ClsVariablesSesion.Instancia.FechaHoy
        'Generamos el combo de tipos contenga los tres tipos: TODOS, ENTRANTES, SALIENTES
        Dim lstCbxTipo As List(Of String) = New List(Of String)
        lstCbxTipo.Add(TIPO_TODOS)
        lstCbxTipo.Add(TIPO_ENTRANTES)
        lstCbxTipo.Add(TIPO_SALIENTES)
        ' The handler is detached while DataSource is assigned, because binding raises
        ' SelectedValueChanged. Filtrar would otherwise run while cbxEstados is still unbound, its
        ' SelectedItem would be Nothing, and estado.Equals would throw.
        RemoveHandler cbxTipos.SelectedValueChanged, AddressOf cbxTipos_SelectedValueChanged
        cbxTipos.DataSource = lstCbxTipo
        AddHandler cbxTipos.SelectedValueChanged, AddressOf cbxTipos_SelectedValueChanged

        Dim lstCbxEstados As List(Of String) = New List(Of String)
        ' Filtrar compares the state against TIPO_TODOS to skip the state filter.
        lstCbxEstados.Add(TIPO_TODOS)
        lstCbxEstados.Add(mesa_entrada_seguimiento.ESTADO_CREADO)
        lstCbxEstados.Add(mesa_entrada_seguimiento.ESTADO_ENVIADO)
        lstCbxEstados.Add(mesa_entrada_seguimiento.ESTADO_RECIBIDO)
        lstCbxEstados.Add(mesa_entrada_seguimiento.ESTADO_ENTREGADO)
        lstCbxEstados.Add(mesa_entrada_seguimiento.ESTADO_RECHAZADO)
        ' Same detach as for cbxTipos, so no filtering happens before the explicit Buscar below.
        RemoveHandler cbxEstados.SelectedValueChanged, AddressOf cbxEstados_SelectedValueChanged
        cbxEstados.DataSource = lstCbxEstados
        AddHandler cbxEstados.SelectedValueChanged, AddressOf cbxEstados_SelectedValueChanged
        'Generamos la búsqueda automaticamente
        Buscar(dtpDesde.Value, dtpHasta.Value, cbxTipos.SelectedItem, cbxEstados.SelectedItem, getNroComprobante(tbxSobreParteIzq.Text, tbxSobreParteDer.Text), getNroComprobante(tbxCompParteIzq.Text, tbxCompParteDer.Text), chkVerAnulados.Checked)
    End Sub

    ''' <summary>
    ''' Rebinds the envelope grid to lstSobreFiltrados and cascades downward. sobreSel is reset
    ''' first so that, if the grid ends up empty, a blank envelope remains selected instead of one
    ''' no longer listed. The selection handler is called by hand rather than relying on rebinding
    ''' to raise it. CargarResetBgsDocumento then runs again so the document grid is rebuilt even
    ''' when no row is current.
    ''' </summary>
    Private Sub CargarResetBgsSobre()
        sobreSel = New mesa_entrada
        bgsSobre.DataSource = New SortList(Of mesa_entrada)(lstSobreFiltrados)
        bgsSobre.
            ResetCurrentItem()
        dgvSobre_SelectionChanged(Nothing, Nothing)
        CargarResetBgsDocumento()
    End Sub
    Private Sub CargarResetBgsDocumento()
        ' The origin and destination user columns show only when at least one document of the
        ' current envelope has a non-empty value; if every vUsuarioDestino is empty, the
        ' destination column is hidden.
        colDocumentoUsuarioOrigen.Visible = sobreSel.lst_MesaEntradaLinea.Exists(Function(x) x.vUsuarioOrigen.Length > 0)
        colDocumentoUsuarioDestino.Visible = sobreSel.lst_MesaEntradaLinea.Exists(Function(x) x.vUsuarioDestino.Length > 0)
        ' Same pattern one level down: clear documentoSel, rebind, let the handler pick the
        ' current row, then rebuild the movements from whatever documentoSel ends up being.
        documentoSel = New mesa_entrada_linea
        bgsDocumento.
            DataSource = New SortList(Of mesa_entrada_linea)(sobreSel.lst_MesaEntradaLinea)
        bgsDocumento.
            ResetBindings(False)
        dgvDocumento_SelectionChanged(Nothing, Nothing)
        CargarResetDgvMovimiento()
    End Sub
    Private Sub CargarResetDgvMovimiento()
        ' Movements are listed newest fechahora first.
        dgvMovimientos.DataSource = New SortList(Of mesa_entrada_seguimiento)(documentoSel.lst_MesaEntradaSeguimiento.OrderByDescending(Function(x) x.fechahora).ToList)
        dgvMovimientos.Refresh()
    End Sub
    ''' <summary>
    ''' Rebuilds lstSobreFiltrados from lstSobre without querying the database. All three branches
    ''' share the direction and state conditions. ENTRANTES keeps envelopes addressed to the session
    ''' branch; SALIENTES keeps those sent from it whose adicional remitente is "sucursal". A state
    ''' matches when any document's last state equals it. An envelope number takes priority over a
    ''' voucher number, and an empty number or "0000-00000000" counts as no number.
    ''' </summary>
    Private Sub Filtrar(ByVal tipo As String, ByVal estado As String, ByVal nroSobre As String, ByVal nroComprobante As String, incluirAnulados As Boolean, tieneRolMesaEntrada As Boolean)
        nroSobre = nroSobre.Trim
        nroComprobante = nroComprobante.Trim

        lstSobreFiltrados = New List(Of mesa_entrada)
        ' Envelope number search: only nro_guia is compared here, and the voucher boxes are
        ' ignored even when they are filled.
        If nroSobre.Length > 0 AndAlso nroSobre <> "0000-00000000" Then
            lstSobreFiltrados = (From s In lstSobre
                                Where (tipo.Equals(TIPO_TODOS) OrElse (tipo.Equals(TIPO_ENTRANTES) AndAlso s.sucursal_destino_id = ClsVariablesSesion.Instancia.Sucursal.id) OrElse
                                       tipo.Equals(TIPO_SALIENTES) AndAlso s.sucursal_id = ClsVariablesSesion.Instancia.Sucursal.id AndAlso s.getAdicional("remitente").Equals("sucursal")) AndAlso
                                  (estado.Equals(TIPO_TODOS) OrElse (s.lst_MesaEntradaLinea.Exists(Function(x) x.vUltimoEstado.Equals(estado)))) AndAlso
                                  (nroSobre.Length = 0 OrElse (s.nro_guia.Equals(nroSobre)))
                                Select s).OrderByDescending(Function(s) s.fecha).ToList
        Else
            ' Keeps an envelope when any document's nro_comprobante equals the full text. When the
            ' point-of-sale part is "0000", it also matches when a document's nro_comprobante, run
            ' through CerosAIzq to 8 characters, equals the part after the dash; for
            ' "0000-00000123" that part is "00000123". getNroComprobante returns either an empty
            ' string or 13 characters, so Substring(5, 8) has enough input.
            If nroComprobante.Length > 0 AndAlso nroComprobante <> "0000-00000000" Then
                lstSobreFiltrados = (From s In lstSobre
                                    Where (tipo.Equals(TIPO_TODOS) OrElse (tipo.Equals(TIPO_ENTRANTES) AndAlso s.sucursal_destino_id = ClsVariablesSesion.Instancia.Sucursal.id) OrElse
                                           tipo.Equals(TIPO_SALIENTES) AndAlso s.sucursal_id = ClsVariablesSesion.Instancia.Sucursal.id AndAlso s.getAdicional("remitente").Equals("sucursal")) AndAlso
                                      (estado.Equals(TIPO_TODOS) OrElse (s.lst_MesaEntradaLinea.Exists(Function(x) x.vUltimoEstado.Equals(estado)))) AndAlso
                                      (nroComprobante.Length = 0 OrElse (s.lst_MesaEntradaLinea.Exists(Function(x) x.nro_comprobante.Equals(nroComprobante)) OrElse
                                        nroComprobante.Substring(0, 4).Equals("0000") AndAlso s.lst_MesaEntradaLinea.Exists(Function(x) CerosAIzq(x.nro_comprobante, 8, "0", True).Equals(nroComprobante.Substring(5, 8)))))
                                    Select s).OrderByDescending(Function(s) s.fecha).ToList
            Else
                ' With no number given, only the direction and state conditions apply.
                lstSobreFiltrados = (From s In lstSobre
                                    Where (tipo.Equals(TIPO_TODOS) OrElse (tipo.Equals(TIPO_ENTRANTES) AndAlso s.sucursal_destino_id = ClsVariablesSesion.Instancia.Sucursal.id) OrElse
                                           tipo.Equals(TIPO_SALIENTES) AndAlso s.sucursal_id = ClsVariablesSesion.Instancia.Sucursal.id AndAlso s.getAdicional("remitente").Equals("sucursal")) AndAlso
                                      (estado.Equals(TIPO_TODOS) OrElse (s.lst_MesaEntradaLinea.Exists(Function(x) x.vUltimoEstado.Equals(estado))))
                                    Select s).OrderByDescending(Function(s) s.fecha).ToList
            End If
        End If

        ' Envelopes with vAnulada set are dropped unless chkVerAnulados is checked.
        If Not incluirAnulados Then
            lstSobreFiltrados.RemoveAll(Function(x) x.vAnulada)
        End If
        ' Without the mesa de entrada role, envelopes with no document sent by or addressed to the
        ' session user are dropped first. The remaining envelopes then lose the documents of other
        ' users. That second step edits lst_MesaEntradaLinea on objects shared with lstSobre, so
        ' those documents stay out of later refilters until Buscar loads the list again.
        If Not tieneRolMesaEntrada Then
            lstSobreFiltrados.RemoveAll(Function(x) Not x.lst_MesaEntradaLinea.Exists(Function(y) y.usuario_id = ClsVariablesSesion.Instancia.Usuario.id OrElse y.usuario_destino_id = ClsVariablesSesion.Instancia.Usuario.id))
            If lstSobreFiltrados.Count > 0 Then
                For Each sobre In lstSobreFiltrados
                    sobre.lst_MesaEntradaLinea.RemoveAll(Function(x) x.usuario_id <> ClsVariablesSesion.Instancia.Usuario.id AndAlso x.usuario_destino_id <> ClsVariablesSesion.Instancia.Usuario.id)
                Next
            End If
        End If
    End Sub

    ''' <summary>
    ''' Loads and filters on a worker task while the UI thread pumps messages with DoEvents, keeping
    ''' the progress form responsive. The combo and checkbox values arrive as arguments because
    ''' Filtrar and the load touch only lists, never controls. The grids are rebuilt on the UI
    ''' thread once the task has completed, and the progress form is closed on both success and
    ''' failure.
    ''' </summary>
    Private Sub Buscar(ByVal desde As Date, ByVal hasta As Date, ByVal tipo As String, ByVal estado As String, ByVal nroSobre As String, ByVal nroComprobante As String, ByVal incluirAnulados As Boolean)
        ' frm starts as a plain Form so the Catch has something to close even if
        ' CargarBarraDeProgreso fails.
        Dim frm As Form = New Form
        Try
            frm = CargarBarraDeProgreso()
            Dim tarea As Task = New Task(
                Sub()
                    lstSobre = mesa_entrada.FillListBySucursalOrigenODestino(desde, hasta, ClsVariablesSesion.Instancia.Sucursal.id, ClsVariablesSesion.Instancia.getConn)
                    Filtrar(tipo, estado, nroSobre, nroComprobante, incluirAnulados, FLAG_TIENE_ROL_DE_MESA_DE_ENTRADA)
                End Sub)
            tarea.Start()
            ' Polls until the task has run to completion; IsFaulted is checked on each pass so a
            ' failure in the load or the filter leaves the loop as the task's AggregateException.
            While tarea.Status <> TaskStatus.RanToCompletion
                Application.DoEvents()
                If tarea.IsFaulted Then Throw tarea.Exception
            End While
            CargarResetBgsSobre()
            CerrarBarraDeProgreso(frm)
        Catch ex As Exception
            CerrarBarraDeProgreso(frm)
            Throw ex
        End Try
    End Sub

#Region "transacciones"
    ''' <summary>
    ''' Marks every document of the selected envelope as RECIBIDO at the session branch and user,
    ''' skipping documents whose last state is RECHAZADO. All inserts share one transaction, so any
    ''' failure rolls them all back and is rethrown with a message prefix for the caller to show. Of
    ''' the write methods, only this one assigns Cls.MesaEntrada before opening the transaction.
    ''' </summary>
    Private Sub recibirSobre()
        Cls.MesaEntrada = sobreSel
        Cls.IniciarTrn()
        Try
            For Each documento In sobreSel.lst_MesaEntradaLinea
                If Not documento.vUltimoEstado.Equals(mesa_entrada_seguimiento.ESTADO_RECHAZADO) Then
                    Cls.InsertMovimientosMesaEntradaLinea(documento, mesa_entrada_seguimiento.ESTADO_RECIBIDO, 0, 0, ClsVariablesSesion.Instancia.Sucursal.id, ClsVariablesSesion.Instancia.Usuario.id)
                End If
            Next
            Cls.gettrn.Commit()
        Catch ex As Exception
            Cls.gettrn.Rollback()
            Throw New Exception("No se pudo realizar la transacción." & vbNewLine & ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Records ENVIADO for each selected document row that has a destination user, passing that
    ''' recipient as the movement's user. Rows with usuario_destino_id of 0 or less are skipped
    ''' without notice. One failure undoes the whole selection.
    ''' </summary>
    Private Sub EntregarDocumentos()
        Cls.IniciarTrn()
        Try
            Dim documento As mesa_entrada_linea
            For Each row As DataGridViewRow In dgvDocumento.SelectedRows
                documento = DirectCast(row.DataBoundItem, mesa_entrada_linea)
                If documento.usuario_destino_id > 0 Then
                    Cls.InsertMovimientosMesaEntradaLinea(documento, mesa_entrada_seguimiento.ESTADO_ENVIADO, 0, 0, ClsVariablesSesion.Instancia.Sucursal.id, documento.usuario_destino_id)
                End If
            Next
            Cls.gettrn.Commit()
        Catch ex As Exception
            Cls.gettrn.Rollback()
            Throw New Exception("No se pudo realizar la transacción." & vbNewLine & ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Same shape as EntregarDocumentos, but records ENTREGADO, again under the document's
    ''' destination user.
    ''' </summary>
    Private Sub RecepcionDeDocumentos()
        Cls.IniciarTrn()
        Try
            Dim documento As mesa_entrada_linea
            For Each row As DataGridViewRow In dgvDocumento.SelectedRows
                documento = DirectCast(row.DataBoundItem, mesa_entrada_linea)
                If documento.usuario_destino_id > 0 Then
                    Cls.InsertMovimientosMesaEntradaLinea(documento, mesa_entrada_seguimiento.ESTADO_ENTREGADO, 0, 0, ClsVariablesSesion.Instancia.Sucursal.id, documento.usuario_destino_id)
                End If
            Next
            Cls.gettrn.Commit()
        Catch ex As Exception
            Cls.gettrn.Rollback()
            Throw New Exception("No se pudo realizar la transacción." & vbNewLine & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Annuls rather than deletes the latest movement: vUltimoSeguimiento receives the annulling
    ''' user and time and is updated inside the transaction.
    ''' </summary>
    Private Sub VolverAAtrasSobre()
        Cls.IniciarTrn()
        Try
            ' This acts on every document of the selected envelope, as its message says.
            For Each documento In sobreSel.lst_MesaEntradaLinea
                Dim seguimiento As mesa_entrada_seguimiento
                seguimiento = documento.vUltimoSeguimiento
                seguimiento.vAnulacionUsuarioIdAdic = ClsVariablesSesion.Instancia.Usuario.id
                seguimiento.vFechaAnulacionAdic = ClsVariablesSesion.Instancia.FechaHora
                seguimiento.Update(Cls.getConn, Cls.gettrn)
            Next
            Cls.gettrn.Commit()
        Catch ex As Exception
            Cls.gettrn.Rollback()
            Throw New Exception("No se pudo realizar la transacción." & vbNewLine & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Voids the envelope by setting fecha_anulacion and storing the annulling user in its
    ''' adicional data, then updates it. No row is deleted; the caller removes the envelope from the
    ''' in-memory lists.
    ''' </summary>
    Private Sub eliminarSobre()
        Cls.IniciarTrn()
        Try
            sobreSel.fecha_anulacion = ClsVariablesSesion.Instancia.FechaHora
            sobreSel.setAdicional("usuario_id_anulador", ClsVariablesSesion.Instancia.Usuario.id)
            sobreSel.Update(Cls.getConn, Cls.gettrn)
            Cls.gettrn.Commit()
        Catch ex As Exception
            Cls.gettrn.Rollback()
            Throw New Exception("No se pudo realizar la transacción." & vbNewLine & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Same annulment as VolverAAtrasSobre, with documentoSel wrapped in a one-element array so the
    ''' loop body stays identical.
    ''' </summary>
    Private Sub VolverAAtrasDocumento()
        Cls.IniciarTrn()
        Try
            ' This acts on the selected document only, as its message says.
            For Each documento In {documentoSel}
                Dim seguimiento As mesa_entrada_seguimiento
                seguimiento = documento.vUltimoSeguimiento
                seguimiento.vAnulacionUsuarioIdAdic = ClsVariablesSesion.Instancia.Usuario.id
                seguimiento.vFechaAnulacionAdic = ClsVariablesSesion.Instancia.FechaHora
                seguimiento.Update(Cls.getConn, Cls.gettrn)
            Next
            Cls.gettrn.Commit()
        Catch ex As Exception
            Cls.gettrn.Rollback()
            Throw New Exception("No se pudo realizar la transacción." & vbNewLine & ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Records RECHAZADO for every selected row under the session user and branch, with no check on
    ''' the destination user.
    ''' </summary>
    Private Sub RechazarDocumentos()
        Cls.IniciarTrn()
        Try
            Dim documento As mesa_entrada_linea
            For Each row As DataGridViewRow In dgvDocumento.SelectedRows
                documento = DirectCast(row.DataBoundItem, mesa_entrada_linea)
                Cls.InsertMovimientosMesaEntradaLinea(documento, mesa_entrada_seguimiento.ESTADO_RECHAZADO, 0, 0, ClsVariablesSesion.Instancia.Sucursal.id, ClsVariablesSesion.Instancia.Usuario.id)
            Next
            Cls.gettrn.Commit()
        Catch ex As Exception
            Cls.gettrn.Rollback()
            Throw New Exception("No se pudo realizar la transacción." & vbNewLine & ex.Message)
        End Try
    End Sub
#End Region

    ''' <summary>
    ''' Callers run this after rebinding the document grid, since new rows carry no strike-out; the
    ''' style depends only on vRechazado.
    ''' </summary>
    Private Sub tacharDocumentosRechazados()
        'Recorremos los datagrids y si la fila esta anulada le tachamos la fuente.
        For Each filaDgv As DataGridViewRow In dgvDocumento.Rows
            If DirectCast(filaDgv.DataBoundItem, mesa_entrada_linea).vRechazado Then
                ' The strike-out font is built from the form's font name and size.
                filaDgv.DefaultCellStyle.Font = New Font(Me.Font.Name, Me.Font.Size, FontStyle.Strikeout)
            Else
                filaDgv.DefaultCellStyle.Font = fuentePorDefecto.Font
            End If
        Next
    End Sub

    ''' <summary>
    ''' Builds the "PPPP-NNNNNNNN" key that Filtrar compares. Parts that are not already 4 and 8
    ''' characters long go through CerosAIzq; if the lengths still differ, the result is an empty
    ''' string, which Filtrar treats as no number. For example, "0001" and "00000023" give
    ''' "0001-00000023".
    ''' </summary>
    Private Function getNroComprobante(parteIzq As String, parteDer As String) As String
        If parteIzq.Length <> 4 Then
            parteIzq = (CerosAIzq(parteIzq, 4, 0, True))
        End If
        If parteDer.Length <> 8 Then
            parteDer = (CerosAIzq(parteDer, 8, 0, True))
        End If
        Return If(parteIzq.Length = 4 AndAlso parteDer.Length = 8, parteIzq & "-" & parteDer, "")
    End Function


    ''' <summary>
    ''' Re-reads the current envelope row once the form is shown and cascades to documents and
    ''' movements.
    ''' </summary>
    Private Sub FrmGestionSobres_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        dgvSobre_SelectionChanged(Nothing, Nothing)
    End Sub

    ''' <summary>
    ''' Every item starts disabled with an empty tooltip and is enabled only by a rule below; the
    ''' tooltips explain why an item stays disabled. All rules require a saved document (id &gt; 0)
    ''' that has not been rejected.
    ''' </summary>
    Private Sub cmsDocumento_Opening(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles cmsDocumento.Opening
        'Deshabilitamos todo
        For Each ctrl As ToolStripItem In cmsDocumento.Items
            ctrl.Enabled = False
            ctrl.ToolTipText = ""
        Next

        If dgvDocumento.CurrentRow IsNot Nothing AndAlso
            dgvDocumento.CurrentRow.DataBoundItem IsNot Nothing AndAlso
            documentoSel.id > 0 Then
            If Not documentoSel.vRechazado Then
                'entregar
                If documentoSel.usuario_destino_id > 0 AndAlso documentoSel.vUltimoEstado.Equals(mesa_entrada_seguimiento.ESTADO_RECIBIDO) Then
                    btnEntregarDocumento.Enabled = True
                Else
                    btnEntregarDocumento.ToolTipText = "El documento debe tener como destinatario un usuario y estar en estado: " & mesa_entrada_seguimiento.ESTADO_RECIBIDO
                End If
                'rechazar
                If documentoSel.vUltimoEstado.Equals(mesa_entrada_seguimiento.ESTADO_ENVIADO) AndAlso documentoSel.Mesa_entrada.sucursal_destino_id = ClsVariablesSesion.Instancia.Sucursal.id Then
                    btnRechazarDocumento.Enabled = True
                Else
                    btnRechazarDocumento.ToolTipText = "El documento debe estar: " & mesa_entrada_seguimiento.ESTADO_ENVIADO & " y con destino la sucursal " & ClsVariablesSesion.Instancia.Sucursal.nombre & " para luego ser rechazado"
                End If
                ' Going back is offered for any document that is not rejected; the click handler
                ' still asks for authorization.
                btnVolverAEstadoAnteriorDocumento.Enabled = True
                'confirmar entrega
                If documentoSel.usuario_destino_id = ClsVariablesSesion.Instancia.Usuario.id AndAlso sobreSel.sucursal_destino_id = ClsVariablesSesion.Instancia.Sucursal.id AndAlso documentoSel.get_vUltimosEstados(New List(Of String)(New String() {mesa_entrada_seguimiento.ESTADO_ENVIADO, mesa_entrada_seguimiento.ESTADO_RECIBIDO})) = True Then
                    btnConfirmarRecepcionDeDocumento.Enabled = True
                Else
                    If btnRechazarDocumento.Enabled Then
                        btnRechazarDocumento.ToolTipText = "Solamente el usuario final puede rechazar el documento."
                    End If
                    btnRechazarDocumento.Enabled = False
                    btnConfirmarRecepcionDeDocumento.ToolTipText = "El documento debe tener como destinatario a: " & ClsVariablesSesion.Instancia.Usuario.usuario & " y estar en estado: " & mesa_entrada_seguimiento.ESTADO_ENVIADO
                End If
            Else
                ' A rejected document gets every item disabled with the same tooltip.
                For Each ctrl As ToolStripItem In cmsDocumento.Items
                    ctrl.Enabled = False
                    ctrl.ToolTipText = "El documento fue " & mesa_entrada_seguimiento.ESTADO_RECHAZADO
                Next
            End If
        End If
    End Sub

    Private Sub cmsSobre_Opening(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles cmsSobre.Opening
        'Deshabilitamos todo
        For Each ctrl As ToolStripItem In cmsSobre.Items
            ctrl.Enabled = False
            ctrl.ToolTipText = ""
        Next

        ' Printing and going back need only a saved envelope; receiving and annulling follow
        ' vSePuedeRecibir and vPuedeAnularse.
        If dgvSobre.CurrentRow IsNot Nothing AndAlso
            dgvSobre.CurrentRow.DataBoundItem IsNot Nothing AndAlso
            sobreSel.id > 0 Then
            btnImprimir.Enabled = True
            btnImprimirConDetalle.Enabled = True
            btnRecibirSobre.Enabled = sobreSel.vSePuedeRecibir
            btnVolverAEstadoAnteriorSobre.Enabled = True
            btnAnular.Enabled = sobreSel.vPuedeAnularse
            If Not btnAnular.Enabled Then
                btnAnular.ToolTipText = "El documento a sufrido movimientos luego de su creación, por este motivo no puede eliminarse."
            End If
        End If
    End Sub


#End Region

    ''' <summary>
    ''' Both combo handlers refilter lstSobre in memory from the current control values and rebuild
    ''' the grids. They do not reload, so the date range stays that of the last Buscar.
    ''' </summary>
    Private Sub cbxEstados_SelectedValueChanged(sender As Object, e As EventArgs) Handles cbxEstados.SelectedValueChanged
        Filtrar(cbxTipos.SelectedItem, cbxEstados.SelectedItem, getNroComprobante(tbxSobreParteIzq.Text, tbxSobreParteDer.Text), getNroComprobante(tbxCompParteIzq.Text, tbxCompParteDer.Text), chkVerAnulados.Checked, FLAG_TIENE_ROL_DE_MESA_DE_ENTRADA)
        CargarResetBgsSobre()
    End Sub

    Private Sub cbxTipos_SelectedValueChanged(sender As Object, e As EventArgs) Handles cbxTipos.SelectedValueChanged
        Filtrar(cbxTipos.SelectedItem, cbxEstados.SelectedItem, getNroComprobante(tbxSobreParteIzq.Text, tbxSobreParteDer.Text), getNroComprobante(tbxCompParteIzq.Text, tbxCompParteDer.Text), chkVerAnulados.Checked, FLAG_TIENE_ROL_DE_MESA_DE_ENTRADA)
        CargarResetBgsSobre()
    End Sub
    ''' <summary>
    ''' Stores the current envelope and cascades; the rows are struck out here because each rebind
    ''' of the document grid starts unstyled.
    ''' </summary>
    Private Sub dgvSobre_SelectionChanged(sender As Object, e As EventArgs) Handles dgvSobre.SelectionChanged
        If dgvSobre.CurrentRow IsNot Nothing AndAlso
        dgvSobre.CurrentRow.DataBoundItem IsNot Nothing Then
            sobreSel = DirectCast(dgvSobre.CurrentRow.DataBoundItem, mesa_entrada)
            CargarResetBgsDocumento()
            tacharDocumentosRechazados()
        End If
    End Sub
    ''' <summary>
    ''' Updates documentoSel and rebuilds only the movement grid.
    ''' </summary>
    Private Sub dgvDocumento_SelectionChanged(sender As Object, e As EventArgs) Handles dgvDocumento.SelectionChanged
        If dgvDocumento.CurrentRow IsNot Nothing AndAlso
        dgvDocumento.CurrentRow.DataBoundItem IsNot Nothing Then
            documentoSel = DirectCast(dgvDocumento.CurrentRow.DataBoundItem, mesa_entrada_linea)
            CargarResetDgvMovimiento()
        End If
    End Sub

    ''' <summary>
    ''' Entering a number box selects its text so that typing replaces the value.
    ''' </summary>
    Private Sub tbxSobreParteIzq_Enter(sender As Object, e As EventArgs) Handles tbxSobreParteIzq.Enter
        tbxSobreParteIzq.SelectAll()
    End Sub
    Private Sub tbxSobreParteDer_Enter(sender As Object, e As EventArgs) Handles tbxSobreParteDer.Enter
        tbxSobreParteDer.SelectAll()
    End Sub
    Private Sub tbxCompParteIzq_Enter(sender As Object, e As EventArgs) Handles tbxCompParteIzq.Enter
        tbxCompParteIzq.SelectAll()
    End Sub
    Private Sub tbxCompParteDer_Enter(sender As Object, e As EventArgs) Handles tbxCompParteDer.Enter
        tbxCompParteDer.SelectAll()
    End Sub

    ''' <summary>
    ''' Shared by both envelope boxes. Enter pads the two parts to 4 and 8 places and refilters in
    ''' memory; for any other key, the character returned by contDecimal replaces the typed one.
    ''' </summary>
    Private Sub tbxSobreParteIzq_KeyPress(sender As Object, e As KeyPressEventArgs) Handles tbxSobreParteIzq.KeyPress, tbxSobreParteDer.KeyPress
        'Mostramos los comprobantes que contengan lo que escribimos.
        If e.KeyChar = ChrW(Keys.Enter) Then
            tbxSobreParteIzq.Text = CerosAIzq(tbxSobreParteIzq.Text, 4, 0, True)
            tbxSobreParteDer.Text = CerosAIzq(tbxSobreParteDer.Text, 8, 0, True)
            Filtrar(cbxTipos.SelectedItem, cbxEstados.SelectedItem, getNroComprobante(tbxSobreParteIzq.Text, tbxSobreParteDer.Text), getNroComprobante(tbxCompParteIzq.Text, tbxCompParteDer.Text), chkVerAnulados.Checked, FLAG_TIENE_ROL_DE_MESA_DE_ENTRADA)
            CargarResetBgsSobre()
        Else
            e.KeyChar = contDecimal(sender, e.KeyChar, True, 2)
        End If
    End Sub
    ''' <summary>
    ''' Same behaviour as the envelope handler, applied to the voucher boxes.
    ''' </summary>
    Private Sub tbxCompParteIzq_KeyPress(sender As Object, e As KeyPressEventArgs) Handles tbxCompParteIzq.KeyPress, tbxCompParteDer.KeyPress
        'Mostramos los comprobantes que contengan lo que escribimos.
        If e.KeyChar = ChrW(Keys.Enter) Then
            tbxCompParteIzq.Text = CerosAIzq(tbxCompParteIzq.Text, 4, 0, True)
            tbxCompParteDer.Text = CerosAIzq(tbxCompParteDer.Text, 8, 0, True)
            Filtrar(cbxTipos.SelectedItem, cbxEstados.SelectedItem, getNroComprobante(tbxSobreParteIzq.Text, tbxSobreParteDer.Text), getNroComprobante(tbxCompParteIzq.Text, tbxCompParteDer.Text), chkVerAnulados.Checked, FLAG_TIENE_ROL_DE_MESA_DE_ENTRADA)
            CargarResetBgsSobre()
        Else
            e.KeyChar = contDecimal(sender, e.KeyChar, True, 2)
        End If
    End Sub
    ''' <summary>
    ''' On leaving, numeric text is parsed with CInt before padding, so "007" is handled as 7 and
    ''' padded to 4 places. Values beyond the Int32 range make CInt throw an OverflowException.
    ''' </summary>
    Private Sub tbxSobreParteIzq_Leave(sender As Object, e As EventArgs) Handles tbxSobreParteIzq.Leave
        If IsNumeric(tbxSobreParteIzq.Text) Then
            tbxSobreParteIzq.Text = CerosAIzq(CInt(tbxSobreParteIzq.Text), 4, "0", True)
        End If
    End Sub
    Private Sub tbxSobreParteDer_Leave(sender As Object, e As EventArgs) Handles tbxSobreParteDer.Leave
        If IsNumeric(tbxSobreParteDer.Text) Then
            tbxSobreParteDer.Text = CerosAIzq(CInt(tbxSobreParteDer.Text), 8, "0", True)
        End If
    End Sub
    Private Sub tbxCompParteIzq_Leave(sender As Object, e As EventArgs) Handles tbxCompParteIzq.Leave
        If IsNumeric(tbxCompParteIzq.Text) Then
            tbxCompParteIzq.Text = CerosAIzq(CInt(tbxCompParteIzq.Text), 4, "0", True)
        End If
    End Sub
    Private Sub tbxCompParteDer_Leave(sender As Object, e As EventArgs) Handles tbxCompParteDer.Leave
        If IsNumeric(tbxCompParteDer.Text) Then
            tbxCompParteDer.Text = CerosAIzq(CInt(tbxCompParteDer.Text), 8, "0", True)
        End If
    End Sub

    ''' <summary>
    ''' The new envelope arrives in frm.Tag and is appended to both lists without passing through
    ''' Filtrar or the fecha ordering.
    ''' </summary>
    Private Sub btnNuevoSobre_Click(sender As Object, e As EventArgs) Handles btnNuevoSobre.Click
        Dim frm As New FrmNuevoSobre
        If frm.ShowDialog = DialogResult.OK Then
            lstSobre.Add(frm.Tag)
            lstSobreFiltrados.Add(frm.Tag)
            bgsSobre.ResetBindings(False)
        End If
    End Sub

    ''' <summary>
    ''' Reloads from the database with the current control values, then strikes out the rejected
    ''' documents of the reselected envelope.
    ''' </summary>
    Private Sub btnBuscar_Click(sender As Object, e As EventArgs) Handles btnBuscar.Click
        Buscar(dtpDesde.Value, dtpHasta.Value, cbxTipos.SelectedItem, cbxEstados.SelectedItem, getNroComprobante(tbxSobreParteIzq.Text, tbxSobreParteDer.Text), getNroComprobante(tbxCompParteIzq.Text, tbxCompParteDer.Text), chkVerAnulados.Checked)
        tacharDocumentosRechazados()
    End Sub

    Private Sub btnRecibirSobre_Click(sender As Object, e As EventArgs) Handles btnRecibirSobre.Click
        If MessageBox.Show("¿Recibir el sobre completo?", "Atención", MessageBoxButtons.YesNo, MessageBoxIcon.Information) = DialogResult.Yes Then
            Try
                recibirSobre()
                MessageBox.Show("El sobre fue recibido.", "Exito", MessageBoxButtons.OK, MessageBoxIcon.Information)
                ' The line list is set to Nothing before the selection is re-read.
                ' CargarResetBgsDocumento calls Exists on it straight away, so the getter is
                ' expected to supply the list again after this.
                sobreSel.lst_MesaEntradaLinea = Nothing
                bgsSobre.ResetCurrentItem()
                dgvSobre.Refresh()
                dgvSobre_SelectionChanged(Nothing, Nothing)
            Catch ex As Exception
                MessageBox.Show(ex.Message)
            End Try
        End If
    End Sub
    Private Sub btnEntregarDocumento_Click(sender As Object, e As EventArgs) Handles btnEntregarDocumento.Click
        If MessageBox.Show("¿Entregar a los usuarios finales?", "Atención", MessageBoxButtons.YesNo, MessageBoxIcon.Information) = DialogResult.Yes Then
            Try
                EntregarDocumentos()
                CargarResetBgsDocumento()
                CargarResetDgvMovimiento()
                MessageBox.Show("Los documentos fueron entregados.", "Exito", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Catch ex As Exception
                MessageBox.Show(ex.Message)
            End Try
        End If
    End Sub
    Private Sub btnRechazarDocumento_Click(sender As Object, e As EventArgs) Handles btnRechazarDocumento.Click
        If MessageBox.Show("Esta operación significa que físicamente no recibió el documento." & vbNewLine & "¿Desea Rechazar los documentos seleccionados?", "Atención", MessageBoxButtons.YesNo, MessageBoxIcon.Information) = DialogResult.Yes Then
            Try
                RechazarDocumentos()
                MessageBox.Show("Los documentos fueron devueltos.", "Exito", MessageBoxButtons.OK, MessageBoxIcon.Information)
                ' Same Nothing-then-reread step as when receiving an envelope, here on the
                ' movements of the current document, which CargarResetDgvMovimiento reads.
                documentoSel.lst_MesaEntradaSeguimiento = Nothing
                bgsDocumento.ResetCurrentItem()
                dgvDocumento.Refresh()
                dgvDocumento_SelectionChanged(Nothing, Nothing)
                tacharDocumentosRechazados()
            Catch ex As Exception
                MessageBox.Show(ex.Message)
            End Try
        End If
    End Sub
    ''' <summary>
    ''' One handler serves both print items. The detail flag is True only when the sender's Name
    ''' matches btnImprimirConDetalle, read through late binding on the Object sender. The report
    ''' window opens modeless.
    ''' </summary>
    Private Sub btnImprimir_Click(sender As Object, e As EventArgs) Handles btnImprimir.Click, btnImprimirConDetalle.Click
        Dim frmRp = New FrmConsultaReports
        Dim rp = New rptSobre
        rp.CargarDatos(sobreSel, sender.Name = btnImprimirConDetalle.Name)
        frmRp.ReportViewer1.Report = rp
        frmRp.ReportViewer1.RefreshReport()
        frmRp.Show()
    End Sub

    Private Sub btnConfirmarRecepcionDeDocumento_Click(sender As Object, e As EventArgs) Handles btnConfirmarRecepcionDeDocumento.Click
        If MessageBox.Show("¿Confirma que recibió los documentos seleccionados?", "Atención", MessageBoxButtons.YesNo, MessageBoxIcon.Information) = DialogResult.Yes Then
            Try
                RecepcionDeDocumentos()
                CargarResetBgsDocumento()
                CargarResetDgvMovimiento()
                MessageBox.Show("Los documentos fueron recibidos.", "Exito", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Catch ex As Exception
                MessageBox.Show(ex.Message)
            End Try
        End If
    End Sub

    ''' <summary>
    ''' If the session user lacks the permission, FrmAutorizar is shown. The action then proceeds
    ''' when the check passes on the retry or the dialog returned OK. Both checks pass level 0.
    ''' </summary>
    Private Sub btnVolverAEstadoAnteriorSobre_Click(sender As Object, e As EventArgs) Handles btnVolverAEstadoAnteriorSobre.Click
        'pedimos permiso sin nivel de autorizacion
        Dim frmAutorizar = New modPermisos.FrmAutorizar(ClsVariablesSesion.Instancia, "VOLVER AL ESTADO ANTERIOR SOBRE", "")
        If Not usuario_autorizado.EstaAutorizado("VOLVER AL ESTADO ANTERIOR SOBRE", "Permite volver al estado anterior los documentos de un sobre.", 0) Then
            frmAutorizar.ShowDialog()
        End If
        If Not usuario_autorizado.EstaAutorizado("VOLVER AL ESTADO ANTERIOR SOBRE", "Permite volver al estado anterior los documentos de un sobre.", 0) Then
            If frmAutorizar.DialogResult <> DialogResult.OK Then
                Exit Sub
            End If
        End If
        If MessageBox.Show("¿Desea anular el último movimiento de todos los documentos?", "Atención", MessageBoxButtons.YesNo, MessageBoxIcon.Information) = DialogResult.Yes Then
            Try
                VolverAAtrasSobre()
                ' CargarResetBgsSobre already cascades to documents and movements; the two calls
                ' after it rebuild those grids again from the reselected entities.
                CargarResetBgsSobre()
                CargarResetBgsDocumento()
                CargarResetDgvMovimiento()
                MessageBox.Show("Ultimos movimientos anulados.", "Exito", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Catch ex As Exception
                MessageBox.Show(ex.Message)
            End Try
        End If
    End Sub
    Private Sub btnVolverAEstadoAnteriorDocumento_Click(sender As Object, e As EventArgs) Handles btnVolverAEstadoAnteriorDocumento.Click
        'pedimos permiso sin nivel de autorizacion
        Dim frmAutorizar = New modPermisos.FrmAutorizar(ClsVariablesSesion.Instancia, "VOLVER AL ESTADO ANTERIOR SOBRE", "")
        If Not usuario_autorizado.EstaAutorizado("VOLVER AL ESTADO ANTERIOR SOBRE", "Permite volver al estado anterior los documentos de un sobre.", 0) Then
            frmAutorizar.ShowDialog()
        End If
        If Not usuario_autorizado.EstaAutorizado("VOLVER AL ESTADO ANTERIOR SOBRE", "Permite volver al estado anterior los documentos de un sobre.", 0) Then
            If frmAutorizar.DialogResult <> DialogResult.OK Then
                Exit Sub
            End If
        End If
        If MessageBox.Show("¿Desea volver atrás el último movimiento del documento?", "Atención", MessageBoxButtons.YesNo, MessageBoxIcon.Information) = DialogResult.Yes Then
            Try
                VolverAAtrasDocumento()
                CargarResetBgsSobre()
                CargarResetBgsDocumento()
                CargarResetDgvMovimiento()
                MessageBox.Show("Se ha vuelto atrás el último movimiento.", "Exito", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Catch ex As Exception
                MessageBox.Show(ex.Message)
            End Try
        End If

    End Sub

    Private Sub btnAnular_Click(sender As Object, e As EventArgs) Handles btnAnular.Click
        If MessageBox.Show("¿Desea eliminar el sobre?", "Atención", MessageBoxButtons.YesNo, MessageBoxIcon.Information) = DialogResult.Yes Then
            Try
                eliminarSobre()
                MessageBox.Show("Sobre eliminado.", "Exito", MessageBoxButtons.OK, MessageBoxIcon.Information)
                ' List.Remove matches sobreSel using Equals; CargarResetBgsSobre then replaces
                ' sobreSel and rebuilds every grid.
                lstSobre.Remove(sobreSel)
                lstSobreFiltrados.Remove(sobreSel)
                CargarResetBgsSobre()
                CargarResetBgsDocumento()
                CargarResetDgvMovimiento()
            Catch ex As Exception
                MessageBox.Show(ex.Message)
            End Try
        End If
    End Sub


End Class
