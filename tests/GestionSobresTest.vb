Imports System.Reflection
Imports modEntities
Imports modComunicacion
Imports Xunit

Public Class GestionSobresTest
    Public Sub New()
        Iniciar()
    End Sub

    ''' <summary>
    ''' Casts each grid row's bound item back to mesa_entrada, in grid order.
    ''' </summary>
    Private Function Sobres(frm As FrmGestionSobres) As List(Of mesa_entrada)
        Return frm.dgvSobre.Rows.Cast(Of DataGridViewRow).Select(Function(r) CType(r.DataBoundItem, mesa_entrada)).ToList
    End Function

    ''' <summary>
    ''' The ids come in row order, so ElegirSobre can use IndexOf as the row index.
    ''' </summary>
    Private Function Ids(frm As FrmGestionSobres) As List(Of Integer)
        Return Sobres(frm).Select(Function(s) s.id).ToList
    End Function

    Private Sub ElegirSobre(frm As FrmGestionSobres, sobre As mesa_entrada)
        ' Moving the current cell selects the envelope; the later assertions show dgvDocumento
        ' then lists that envelope's documents.
        frm.dgvSobre.CurrentCell = frm.dgvSobre.Rows(Ids(frm).IndexOf(sobre.id)).Cells(0)
    End Sub

    Private Function ElegirDocumento(frm As FrmGestionSobres, i As Integer) As mesa_entrada_linea
        frm.dgvDocumento.CurrentCell = frm.dgvDocumento.Rows(i).Cells(frm.colDocumentoMercaderia.Index)
        frm.dgvDocumento.Rows(i).Selected = True
        ' The bound document is returned so tests can check its movements afterwards.
        Return CType(frm.dgvDocumento.Rows(i).DataBoundItem, mesa_entrada_linea)
    End Function

    ''' <summary>Opens the context menu (its Opening rules run) and returns the items it offers.</summary>
    Private Function Ofrece(cms As ContextMenuStrip, frm As Form) As String
        ' Showing the menu runs its Opening rules, which enable or disable items. OfType skips
        ' separators, and only enabled items are listed, so a menu with nothing available gives
        ' "".
        cms.Show(frm, Point.Empty)
        Dim items = cms.Items.OfType(Of ToolStripMenuItem).Where(Function(i) i.Enabled).Select(Function(i) i.Text).ToList
        cms.Close()
        Return String.Join(", ", items)
    End Function

    ''' <summary>Runs a menu item (opened as a user would) that asks Yes and then reports success.</summary>
    Private Sub Confirmar(frm As Form, item As ToolStripMenuItem)
        ' The menu is opened first so its rules set each item's state; ToolStripItem.PerformClick
        ' does nothing on a disabled item.
        Ofrece(CType(item.Owner, ContextMenuStrip), frm)
        Responder(DialogResult.Yes)
        Responder(DialogResult.OK)
        item.PerformClick()
    End Sub

    Private Function Estados(linea As mesa_entrada_linea) As String
        ' Joins the movement states with spaces and marks annulled ones with "*", for example
        ' "CREADO ENVIADO* RECIBIDO*".
        Return String.Join(" ", Movimientos(linea).Select(Function(m) m.estado & If(m.vEstaAnulado, "*", "")))
    End Function

    Private Sub Tecla(frm As FrmGestionSobres, manejador As String, ctrl As TextBox, e As KeyPressEventArgs)
        ' The key handlers are private, so they are called through reflection with the given box
        ' as sender.
        GetType(FrmGestionSobres).GetMethod(manejador, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(frm, {ctrl, e})
    End Sub

    <Fact>
    Public Sub BuscarYFiltrar()
        Dim otra = NuevaSucursal()
        Dim fac = NuevoComprobante("FACTURA")
        Dim usr = NuevoUsuario("x")
        Dim e1 = SobreEntrante(otra, fac, "admin")
        Dim e2 = SobreEntrante(otra, Nothing, usr.usuario, "")
        Using frm As New FrmGestionSobres
            frm.Show()
            ' Subset only requires both new envelopes to be listed; rows from other tests may also
            ' be present.
            Assert.Subset(Ids(frm).ToHashSet, New HashSet(Of Integer)({e1.id, e2.id}))
            ' Choosing a type or state in the combos filters the list at once.
            frm.cbxTipos.SelectedItem = "SALIENTES"
            Assert.DoesNotContain(e1.id, Ids(frm))
            frm.cbxTipos.SelectedItem = "ENTRANTES"
            Assert.Contains(e1.id, Ids(frm))
            frm.cbxEstados.SelectedItem = "RECIBIDO"
            Assert.DoesNotContain(e1.id, Ids(frm))
            frm.cbxEstados.SelectedItem = "ENVIADO"
            Assert.Contains(e1.id, Ids(frm))

            Dim enter As New KeyPressEventArgs(ChrW(Keys.Enter))
            frm.tbxSobreParteIzq.Text = CStr(otra.id)
            ' CInt drops the leading zeros of the number, so the next assertion shows that Enter
            ' pads both parts back into the stored guide number.
            frm.tbxSobreParteDer.Text = CStr(CInt(e1.nro_guia.Substring(5)))
            Tecla(frm, "tbxSobreParteIzq_KeyPress", frm.tbxSobreParteIzq, enter)
            Assert.Equal(e1.nro_guia, frm.tbxSobreParteIzq.Text & "-" & frm.tbxSobreParteDer.Text)
            Assert.Equal({e1.id}, Ids(frm).ToArray)
            ' Clearing both parts and pressing Enter again removes the envelope filter before the
            ' document-number search.
            frm.tbxSobreParteIzq.Text = ""
            frm.tbxSobreParteDer.Text = ""
            Tecla(frm, "tbxSobreParteIzq_KeyPress", frm.tbxSobreParteIzq, enter)
            Dim nroFac = e1.lst_MesaEntradaLinea(0).nro_comprobante
            frm.tbxCompParteIzq.Text = "1"
            frm.tbxCompParteDer.Text = CStr(CInt(nroFac.Substring(5)))
            ' The handler is passed the right-hand box as sender and still fills both parts.
            Tecla(frm, "tbxCompParteIzq_KeyPress", frm.tbxCompParteDer, enter)
            Assert.Equal(nroFac, frm.tbxCompParteIzq.Text & "-" & frm.tbxCompParteDer.Text)
            Assert.Equal({e1.id}, Ids(frm).ToArray)
            Dim letra As New KeyPressEventArgs("a"c)
            Tecla(frm, "tbxCompParteIzq_KeyPress", frm.tbxCompParteDer, letra)
            ' A letter is swallowed: the handler sets its KeyChar to ChrW(0).
            Assert.Equal(ChrW(0), letra.KeyChar)

            ElegirSobre(frm, e1)
            ' e1 holds two documents, the first carrying the invoice number and the second none.
            Assert.Equal({nroFac, ""}, frm.dgvDocumento.Rows.Cast(Of DataGridViewRow).Select(Function(r) CType(r.DataBoundItem, mesa_entrada_linea).nro_comprobante).ToArray)
            ElegirDocumento(frm, 1)
            ' The movements grid lists the newest movement first.
            Assert.Equal({"ENVIADO", "CREADO"}, frm.dgvMovimientos.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells(frm.colMovEstado.Index).Value)).ToArray)

            ' A date range that excludes today hides the envelope created today.
            frm.dtpDesde.Value = Today.AddDays(-30)
            frm.dtpHasta.Value = Today.AddDays(-20)
            frm.btnBuscar.PerformClick()
            Assert.DoesNotContain(e1.id, Ids(frm))
        End Using

        Dim admin = Sesion.Usuario
        ' The session user is swapped and restored in Finally so later tests run as admin; as usr,
        ' e1 is hidden while e2 and its document show.
        Sesion.Usuario = usr
        Try
            Using frm As New FrmGestionSobres
                frm.Show()
                Assert.DoesNotContain(e1.id, Ids(frm))
                ElegirSobre(frm, e2)
                Assert.Equal({"DOC 0"}, frm.dgvDocumento.Rows.Cast(Of DataGridViewRow).Select(Function(r) CType(r.DataBoundItem, mesa_entrada_linea).mercaderia).ToArray)
            End Using
        Finally
            Sesion.Usuario = admin
        End Try
    End Sub
    <Fact>
    Public Sub RecibirEntregarRechazarYConfirmar()
        Dim usr = NuevoUsuario("x")
        Dim e = SobreEntrante(NuevaSucursal(), Nothing, "admin", usr.usuario, "admin")
        Using frm As New FrmGestionSobres
            frm.Show()
            ElegirSobre(frm, e)
            ' For an incoming envelope not yet received, Recibir and Anular are offered, while the
            ' document menu offers only the undo.
            Assert.Equal("Recibir, Imprimir, Imprimir con detalle, Vovler al estado anterior, Anular", Ofrece(frm.cmsSobre, frm))
            ElegirDocumento(frm, 0)
            Assert.Equal("Volver al estado anterior", Ofrece(frm.cmsDocumento, frm))
            ' Once the envelope is received, Recibir and Anular are no longer offered.
            Confirmar(frm, frm.btnRecibirSobre)
            Assert.Equal("Imprimir, Imprimir con detalle, Vovler al estado anterior", Ofrece(frm.cmsSobre, frm))

            Dim doc1 = ElegirDocumento(frm, 1)
            Assert.Equal("Entregar a usuario, Volver al estado anterior", Ofrece(frm.cmsDocumento, frm))
            ' Movimientos(doc1).Last goes to usr, as checked at the end, so after delivery the
            ' current user is left with only the undo.
            Confirmar(frm, frm.btnEntregarDocumento)
            Assert.Equal("Volver al estado anterior", Ofrece(frm.cmsDocumento, frm))
            Dim doc0 = ElegirDocumento(frm, 0)
            ' doc0 is delivered to the current user, who may then reject it or confirm receipt.
            Confirmar(frm, frm.btnEntregarDocumento)
            Assert.Equal("Rechazar, Confirmar Recepción, Volver al estado anterior", Ofrece(frm.cmsDocumento, frm))
            Confirmar(frm, frm.btnConfirmarRecepcionDeDocumento)
            ' Confirming adds an ENTREGADO movement, shown in the first row because the newest
            ' comes first.
            Assert.Equal("ENTREGADO", CStr(frm.dgvMovimientos.Rows(0).Cells(frm.colMovEstado.Index).Value))
            Dim doc2 = ElegirDocumento(frm, 2)
            Confirmar(frm, frm.btnEntregarDocumento)
            Confirmar(frm, frm.btnRechazarDocumento)
            ' A rejected document is drawn with a strikeout font, and its menu offers nothing.
            Assert.Equal(FontStyle.Strikeout, frm.dgvDocumento.Rows(2).DefaultCellStyle.Font.Style)
            Assert.Equal("", Ofrece(frm.cmsDocumento, frm))

            Assert.Equal("CREADO ENVIADO RECIBIDO ENVIADO ENTREGADO", Estados(doc0))
            Assert.Equal("CREADO ENVIADO RECIBIDO ENVIADO", Estados(doc1))
            Assert.Equal(usr.id, Movimientos(doc1).Last.usuario_seguimiento_id)
            Assert.Equal("CREADO ENVIADO RECIBIDO ENVIADO RECHAZADO", Estados(doc2))
        End Using
    End Sub
    ''' <summary>Answers the authorization window with that user and password (closed with cerrarCon); keeps what the window answered.</summary>
    Private Sub Autorizar(usr As usuario, clave As String, resultado As List(Of DialogResult), cerrarCon As DialogResult, Optional mensajes As List(Of String) = Nothing)
        Elegir("FrmAutorizar", Sub(f)
                                   Dim a = CType(f, modPermisos.FrmAutorizar)
                                   a.tbxUsuario.Text = usr.usuario
                                   a.tbxClave.Text = clave
                                   If mensajes IsNot Nothing Then Leer(mensajes)
                                   a.btnAceptar.PerformClick()
                                   resultado.Add(a.DialogResult)
                               End Sub, cerrarCon)
    End Sub

    <Fact>
    Public Sub VolverAtrasConPermisoYAnular()
        Const PERMISO = "VOLVER AL ESTADO ANTERIOR SOBRE"
        Dim jefe = NuevoUsuario("secreta")
        ' Only jefe holds the permission, so undoing a state requires jefe's credentials in the
        ' authorization window.
        Call New usuario_autorizado With {.usuario_id = jefe.id, .permiso = PERMISO}.Insert(Sesion.getConn, Nothing)
        Dim e = SobreEntrante(NuevaSucursal(), Nothing, "", "")
        Dim resultados As New List(Of DialogResult), mensajes As New List(Of String)
        Using frm As New FrmGestionSobres
            frm.Show()
            ElegirSobre(frm, e)
            Confirmar(frm, frm.btnRecibirSobre)
            Assert.Equal("Imprimir, Imprimir con detalle, Vovler al estado anterior", Ofrece(frm.cmsSobre, frm))

            ' With a wrong password the message is captured and the window cancelled; both
            ' documents keep their RECIBIDO movement.
            Autorizar(jefe, "otra", resultados, DialogResult.Cancel, mensajes)
            frm.btnVolverAEstadoAnteriorSobre.PerformClick()
            Assert.StartsWith("Usuario o contraseña incorrectos", mensajes.Single)
            Dim docs = e.lst_MesaEntradaLinea
            Assert.Equal({"CREADO ENVIADO RECIBIDO", "CREADO ENVIADO RECIBIDO"}, docs.Select(Function(d) Estados(d)).ToArray)

            Autorizar(jefe, "secreta", resultados, DialogResult.OK)
            ' Undoing the envelope annuls the RECIBIDO movement of every document, so Recibir and
            ' Anular are offered again.
            Confirmar(frm, frm.btnVolverAEstadoAnteriorSobre)
            Assert.Equal({DialogResult.None, DialogResult.OK}, resultados.ToArray)
            Assert.Equal({"CREADO ENVIADO RECIBIDO*", "CREADO ENVIADO RECIBIDO*"}, docs.Select(Function(d) Estados(d)).ToArray)
            Assert.Equal("Recibir, Imprimir, Imprimir con detalle, Vovler al estado anterior, Anular", Ofrece(frm.cmsSobre, frm))

            ElegirDocumento(frm, 1)
            Autorizar(jefe, "secreta", resultados, DialogResult.OK)
            ' Undoing one document annuls its latest movement that is still valid, here ENVIADO,
            ' and the grid's annulled column shows it.
            Confirmar(frm, frm.btnVolverAEstadoAnteriorDocumento)
            Assert.Equal({"CREADO ENVIADO RECIBIDO*", "CREADO ENVIADO* RECIBIDO*"}, docs.Select(Function(d) Estados(d)).ToArray)
            Assert.True(CBool(frm.dgvMovimientos.Rows.Cast(Of DataGridViewRow).First(Function(r) CStr(r.Cells(frm.colMovEstado.Index).Value) = "ENVIADO").Cells(frm.colMovAnulado.Index).Value))

            ' An annulled envelope leaves the list until chkVerAnulados is checked and the search
            ' runs again.
            Confirmar(frm, frm.btnAnular)
            Assert.DoesNotContain(e.id, Ids(frm))
            frm.chkVerAnulados.Checked = True
            frm.btnBuscar.PerformClick()
            Assert.True(Sobres(frm).Single(Function(s) s.id = e.id).vAnulada)
        End Using
    End Sub

    <Fact>
    Public Sub NuevoSobreEImprimir()
        Dim destino = NuevaSucursal()
        Using frm As New FrmGestionSobres
            frm.Show()
            Dim antes = Ids(frm)
            ' The handler runs inside FrmNuevoSobre while it is open: it picks the sender and the
            ' recipient branch, adds a document and sends the envelope.
            Elegir("FrmNuevoSobre", Sub(f)
                                        Dim ns = CType(f, FrmNuevoSobre)
                                        ns.btnRemitenteSucursal.PerformClick()
                                        Buscar("DlgSucursal", destino.nombre)
                                        ns.btnDestinatarioSucursal.PerformClick()
                                        AgregarOtros(ns, "PLANILLA DE CAJA")
                                        Application.DoEvents()
                                        Enviar(ns, New List(Of String))
                                    End Sub)
            frm.btnNuevoSobre.PerformClick()
            ' The new envelope is the only id not present before the click.
            Dim nuevo = Sobres(frm).Single(Function(s) Not antes.Contains(s.id))
            Assert.Equal("Sucursal: 9 - " & destino.nombre, nuevo.vDestinatario)

            ElegirSobre(frm, nuevo)
            Dim hojas As New List(Of String)
            ' Each print item opens one report form. Its text is read and the form closed before
            ' the next item, so Single finds exactly one.
            For Each item In {frm.btnImprimir, frm.btnImprimirConDetalle}
                Ofrece(frm.cmsSobre, frm)
                item.PerformClick()
                Dim rp = Application.OpenForms.OfType(Of modReportes.FrmConsultaReports).Single
                hojas.Add(rp.ReportViewer1.Hoja.Text)
                rp.Close()
            Next
            Assert.All(hojas, Sub(h) Assert.Contains("SOBRE Nº " & nuevo.nro_guia, h))
            ' Only the detailed printout lists the documents inside the envelope.
            Assert.DoesNotContain("PLANILLA DE CAJA", hojas(0))
            Assert.Contains("PLANILLA DE CAJA", hojas(1))
        End Using
    End Sub

    ''' <summary>A document (not saved) with movements of these states, a second apart.</summary>
    Private Function Linea(ParamArray estados() As String) As mesa_entrada_linea
        ' The movements are one second apart in the order given, so the last state passed is the
        ' latest.
        Dim l As New mesa_entrada_linea With {.lst_MesaEntradaSeguimiento = New List(Of mesa_entrada_seguimiento)}
        For i = 0 To estados.Length - 1
            l.lst_MesaEntradaSeguimiento.Add(New mesa_entrada_seguimiento With {.estado = estados(i), .fechahora = Today.AddSeconds(i)})
        Next
        Return l
    End Function

    <Fact>
    Public Sub UltimoEstadoRecibirYAnularSegunLosMovimientos()
        Dim aCliente As New mesa_entrada With {.lst_MesaEntradaLinea = New List(Of mesa_entrada_linea) From {Linea("CREADO", "ENVIADO", "ENTREGADO")}}
        Assert.True(aCliente.vPuedeAnularse)
        ' The list is matched against the latest states, newest first: ENTREGADO then ENVIADO
        ' matches, ENVIADO then RECIBIDO does not.
        Assert.True(aCliente.lst_MesaEntradaLinea(0).get_vUltimosEstados(New List(Of String) From {"ENTREGADO", "ENVIADO"}))
        Assert.False(aCliente.lst_MesaEntradaLinea(0).get_vUltimosEstados(New List(Of String) From {"ENVIADO", "RECIBIDO"}))

        Dim doc = Linea("CREADO", "ENVIADO", "RECIBIDO", "ENVIADO", "RECHAZADO")
        ' The envelope is addressed to the session's branch, so it is incoming here.
        Dim entrante As New mesa_entrada With {.sucursal_destino_id = Sesion.Sucursal.id, .lst_MesaEntradaLinea = New List(Of mesa_entrada_linea) From {doc}}
        Assert.True(doc.vRechazado)
        Assert.False(entrante.vPuedeAnularse)
        ' Annulling RECIBIDO, ENVIADO and RECHAZADO leaves ENVIADO as the latest valid state. The
        ' document is then no longer rejected, and the envelope can be received and annulled
        ' again.
        For Each m In doc.lst_MesaEntradaSeguimiento.Skip(2)
            m.vFechaAnulacionAdic = Now
        Next
        Assert.Equal("ENVIADO", doc.vUltimoEstado)
        Assert.False(doc.vRechazado)
        Assert.True(entrante.vSePuedeRecibir)
        Assert.True(entrante.vPuedeAnularse)
        ' Once the latest movement belongs to the current user, the envelope can no longer be
        ' received.
        doc.vUltimoSeguimiento.usuario_seguimiento_id = Sesion.Usuario.id
        Assert.False(entrante.vSePuedeRecibir)
        ' An envelope already annulled cannot be annulled again.
        entrante.fecha_anulacion = Now
        Assert.False(entrante.vPuedeAnularse)
    End Sub

    <Fact>
    Public Sub ElegirOtroSobreMuestraSusDocumentos()
        Dim otra = NuevaSucursal()
        Dim dos = SobreEntrante(otra, Nothing, "", "")
        Dim uno = SobreEntrante(otra, Nothing, "")
        Using frm As New FrmGestionSobres
            frm.Show()
            ElegirSobre(frm, dos)
            ' Row 1 exists only in dos, which has two documents while uno has one. The assertion
            ' below shows that switching envelopes leaves the current row on uno's own document.
            ElegirDocumento(frm, 1)
            ElegirSobre(frm, uno)
            Assert.Equal(uno.lst_MesaEntradaLinea.Single.id, CType(frm.dgvDocumento.CurrentRow.DataBoundItem, mesa_entrada_linea).id)
        End Using
    End Sub
End Class
