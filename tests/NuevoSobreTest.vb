Imports modEntities
Imports modComunicacion
Imports Xunit

Public Class NuevoSobreTest
    Public Sub New()
        Iniciar()
    End Sub

    <Fact>
    Public Sub EnviarASucursalConComprobanteYOtros()
        Dim destino = NuevaSucursal()
        Dim factura = NuevoComprobante("FACTURA")
        Dim mensajes As New List(Of String)
        Using frm As New FrmNuevoSobre
            frm.Show()
            frm.btnRemitenteSucursal.PerformClick()
            Buscar("DlgSucursal", destino.nombre)
            frm.btnDestinatarioSucursal.PerformClick()
            ' NuevaSucursal creates branch number 9, so the label reads "Sucursal: 9 - " followed
            ' by the branch name.
            Assert.Equal("Sucursal: 9 - " & destino.nombre, frm.lblDestinatario.Text)

            ' Each Buscar is set before the click that opens its picker. The voucher is found by
            ' its unique detail, then two free-text lines are added and the second is removed
            ' again, leaving two rows.
            Buscar("DlgComprobante", factura)
            frm.btnBuscarComprobante.PerformClick()
            AgregarOtros(frm, "LLAVES DEL DEPOSITO")
            Dim quitar = AgregarOtros(frm, "A QUITAR")
            ' ElegirFila sets both the current cell and the row selection before btnQuitarLinea
            ' acts on the row.
            ElegirFila(frm, quitar)
            frm.btnQuitarLinea.PerformClick()
            Assert.Equal(2, frm.dgv.Rows.Count)

            ' The observation and the origin and destination users are attached to row 0, the
            ' voucher line only; the free-text line gets none of them, so its user ids read 0
            ' further down.
            ElegirFila(frm, 0)
            Elegir("FrmIngresarObservacion", Sub(f) CType(f, modEntidad.FrmIngresarObservacion).tbxTexto.Text = "ORIGINAL")
            frm.btnAgregarObservacion.PerformClick()
            Buscar("DlgUsuarios", "admin")
            frm.btnAgregarOrigenLinea.PerformClick()
            Buscar("DlgUsuarios", "admin")
            frm.btnAgregarDestinoLinea.PerformClick()
            Assert.Equal("admin", frm.dgv.Rows(0).Cells(frm.colUsuarioDestino.Index).Value)

            Application.DoEvents()
            ' Enviar sets an OK answer that records the confirmation text, and it takes the report
            ' sheet's text from FrmConsultaReports before that window is closed.
            Dim hoja = Enviar(frm, mensajes)
            Assert.Equal("El sobre se registró correctamente", mensajes.Single)
            Assert.Equal(DialogResult.OK, frm.DialogResult)
            ' The saved mesa_entrada comes back in the form's Tag, and its nro_guia is what the
            ' sheet's title shows.
            Dim sobre = CType(frm.Tag, mesa_entrada)
            Assert.Contains("SOBRE Nº " & sobre.nro_guia, hoja)
            Assert.Contains("Destinatario: Sucursal: 9 - " & destino.nombre, hoja)

            ' The line list is cleared so that reading it again returns the lines as stored.
            sobre.lst_MesaEntradaLinea = Nothing
            Dim lineas = sobre.lst_MesaEntradaLinea
            ' A voucher line's mercaderia joins the type, the voucher number and the detail with
            ' spaces, while a free-text line keeps only its text.
            Assert.Equal({"FACTURA " & lineas(0).nro_comprobante & " " & factura, "LLAVES DEL DEPOSITO"}, lineas.Select(Function(l) l.mercaderia).ToArray)
            Assert.Equal("ORIGINAL", lineas(0).observaciones)
            Assert.Equal({1, 0}, lineas.Select(Function(l) l.usuario_destino_id).ToArray)
            Assert.Equal({1, 0}, lineas.Select(Function(l) l.usuario_id).ToArray)
            ' Every line gets CREADO and then ENVIADO, and the ENVIADO movement points at the
            ' destination branch.
            For Each l In lineas
                Dim movs = Movimientos(l)
                Assert.Equal({"CREADO", "ENVIADO"}, movs.Select(Function(m) m.estado).ToArray)
                Assert.Equal(destino.id, movs(1).sucursal_seguimiento_id)
            Next
        End Using
    End Sub

    ''' <summary>
    ''' Renders each movement of the envelope's single line as estado(cliente,proveedor,sucursal),
    ''' for example "CREADO(0,0,5) ENVIADO(12,0,0)"; it first asserts that no two movements share a
    ''' timestamp, so the order comes from fechahora rather than from the id tiebreak.
    ''' </summary>
    Private Function Estados(sobre As mesa_entrada) As String
        Dim movs = Movimientos(sobre.lst_MesaEntradaLinea.Single)
        Assert.Equal(movs.Count, movs.Select(Function(m) m.fechahora).Distinct.Count)
        Return String.Join(" ", movs.Select(Function(m) m.estado & "(" & m.cliente_id & "," & m.proveedor_id & "," & m.sucursal_seguimiento_id & ")"))
    End Function

    <Fact>
    Public Sub MovimientosSegunRemitenteYDestinatarioYNroDeGuia()
        Dim cli As New cliente With {.apellido = Unico("CLIENTE"), .nro_documento = Unico("D")}
        cli.Insert(Sesion.getConn, Nothing)
        Dim prov As New proveedor With {.razon_social = Unico("PROVEEDOR")}
        prov.Insert(Sesion.getConn, Nothing)
        ' These actions are reused for all three envelopes, and every envelope carries one
        ' free-text line, CARTA.
        Dim propia As Action(Of FrmNuevoSobre) = Sub(f) f.btnRemitenteSucursal.PerformClick()
        Dim carta As Action(Of FrmNuevoSobre) = Sub(f) AgregarOtros(f, "CARTA")

        Dim aCliente = Sobre(propia, Sub(f)
                                         Buscar("DlgCliente", cli.nro_documento)
                                         f.btnDestinatarioCliente.PerformClick()
                                     End Sub, carta)
        ' From the own branch to a client: CREADO stays at the session branch, and both ENVIADO
        ' and ENTREGADO carry the client's id with no branch.
        Assert.Equal(String.Format("CREADO(0,0,{0}) ENVIADO({1},0,0) ENTREGADO({1},0,0)", Sesion.Sucursal.id, cli.id), Estados(aCliente))

        ' A free-text recipient sent with Enviar a, answering the picker with the own branch:
        ' after CREADO no movement names any entity.
        Dim aOtro = Sobre(propia, Sub(f)
                                      f.btnDestinatarioOtros.PerformClick()
                                      f.tbxDestinatario.Text = "ESCRIBANIA PEREZ"
                                  End Sub, carta, enviarA:=Sesion.Sucursal.nombre)
        Assert.Equal(String.Format("CREADO(0,0,{0}) ENVIADO(0,0,0) ENTREGADO(0,0,0)", Sesion.Sucursal.id), Estados(aOtro))
        Assert.Equal("ESCRIBANIA PEREZ", aOtro.vDestinatario)

        ' From a supplier to the own branch there is no ENVIADO step, only CREADO and RECIBIDO,
        ' both at the session branch, and no movement carries the supplier's id.
        Dim deProveedor = Sobre(Sub(f)
                                    Buscar("DlgProveedor", prov.razon_social)
                                    f.btnRemitenteProveedor.PerformClick()
                                End Sub,
                                Sub(f)
                                    Buscar("DlgSucursal", Sesion.Sucursal.nombre)
                                    f.btnDestinatarioSucursal.PerformClick()
                                End Sub, carta)
        Assert.Equal(String.Format("CREADO(0,0,{0}) RECIBIDO(0,0,{0})", Sesion.Sucursal.id), Estados(deProveedor))
        Assert.Equal("Proveedor: " & prov.razon_social, deProveedor.vRemitente)

        ' nro_guia is the branch id padded to four digits, a hyphen and eight digits, for example
        ' "0007-00000123". Substring(5) drops the prefix, so the second and third numbers are 1
        ' and 2 above the first.
        Dim prefijo = Sesion.Sucursal.id.ToString("0000") & "-"
        Dim nros = {aCliente, aOtro, deProveedor}.Select(Function(x) x.nro_guia).ToList
        Assert.All(nros, Sub(n) Assert.Matches("^" & prefijo & "\d{8}$", n))
        Assert.Equal({1, 2}, nros.Skip(1).Select(Function(n, i) CInt(n.Substring(5)) - CInt(nros(0).Substring(5))).ToArray)
    End Sub

    <Fact>
    Public Sub RemitenteODestinatarioFaltanteOAjenoSeRechaza()
        Dim cli As New cliente With {.apellido = Unico("CLIENTE"), .nro_documento = Unico("D")}
        cli.Insert(Sesion.getConn, Nothing)
        Dim mensajes As New List(Of String)
        Using frm As New FrmNuevoSobre
            frm.Show()
            AgregarOtros(frm, "CARTA")
            Application.DoEvents()
            ' Each Leer records one message box and answers it with OK, so the three Leer calls
            ' pair, in order, with the three rejected sends.
            Leer(mensajes)
            ' The first send has no sender, the second has no recipient, and the third goes from a
            ' client to a free-text recipient, so neither side is the session branch.
            frm.btnEnviar.PerformButtonClick()
            frm.btnRemitenteSucursal.PerformClick()
            Leer(mensajes)
            frm.btnEnviar.PerformButtonClick()
            Buscar("DlgCliente", cli.nro_documento)
            frm.btnRemitenteCliente.PerformClick()
            frm.btnDestinatarioOtros.PerformClick()
            Leer(mensajes)
            frm.btnEnviar.PerformButtonClick()
            Assert.Equal({"Debe ingresar el remitente del sobre", "Debe ingresar el destinatario del sobre",
                          "El remitente o el destinatario debe ser la sucursal logueada."}, mensajes.ToArray)
            ' A rejected send leaves Tag empty and the form open.
            Assert.Null(frm.Tag)
            Assert.True(frm.Visible)
        End Using
    End Sub

    <Fact>
    Public Sub ParametrosDeEntidadesYTiposDeComprobante()
        Dim conn = Sesion.getConn
        ' GetValor with the value as its default makes sure the parameter row exists, and the
        ' UPDATE then overwrites the row when it was already there.
        Dim fijar = Sub(nombre As String, valor As String)
                        parametro.GetValor(nombre, valor, "")
                        dbTABLAS.Comando("UPDATE parametro SET valor = @p1 WHERE nombre = @p0", conn, Nothing, nombre, valor).ExecuteNonQuery()
                    End Sub
        NuevoComprobante("CHEQUE")
        NuevoComprobante("FACTURA")
        Dim mensajes As New List(Of String)
        Try
            ' The list is written in lower case with a space after the comma, yet Sucursal and
            ' Otros are the only sender buttons left available. The recipient buttons are not
            ' affected by this parameter.
            fijar("ENTIDADES DISPONIBLES COMO REMITENTE PARA SOBRES", "sucursal, otros")
            ' "Cheque" in mixed case still selects CHEQUE vouchers, and FACTURA stays out of the
            ' picker.
            fijar("TIPOS DE COMPROBANTES A BUSCAR", "Cheque")
            Dim vistos As New List(Of String)
            Using frm As New FrmNuevoSobre
                frm.Show()
                Assert.Equal({True, False, False, True}, {frm.btnRemitenteSucursal, frm.btnRemitenteProveedor, frm.btnRemitenteCliente, frm.btnRemitenteOtros}.Select(Function(b) b.Available).ToArray)
                Assert.True(frm.btnDestinatarioProveedor.Available)
                Elegir("DlgComprobante", Sub(f) vistos.AddRange(CType(f, modEntidad.DlgBusqueda).dgv.Rows.Cast(Of DataGridViewRow).Select(Function(r) CType(r.DataBoundItem, ComprobanteAux).tipo.ToString)), DialogResult.Cancel)
                frm.btnBuscarComprobante.PerformClick()
            End Using
            Assert.Contains("CHEQUE", vistos)
            Assert.DoesNotContain("FACTURA", vistos)

            ' NINGUNO names no voucher type: a message is shown as the form loads, which is why
            ' Leer is set before Show, and the picker then lists FACTURA vouchers only.
            fijar("TIPOS DE COMPROBANTES A BUSCAR", "NINGUNO")
            vistos.Clear()
            Using frm As New FrmNuevoSobre
                Leer(mensajes)
                frm.Show()
                Elegir("DlgComprobante", Sub(f) vistos.AddRange(CType(f, modEntidad.DlgBusqueda).dgv.Rows.Cast(Of DataGridViewRow).Select(Function(r) CType(r.DataBoundItem, ComprobanteAux).tipo.ToString)), DialogResult.Cancel)
                frm.btnBuscarComprobante.PerformClick()
            End Using
            Assert.StartsWith("El parámetro: TIPOS DE COMPROBANTES A BUSCAR no está configurado correctamente.", mensajes.Single)
            Assert.Equal({"FACTURA"}, vistos.Distinct.ToArray)
        Finally
            fijar("ENTIDADES DISPONIBLES COMO REMITENTE PARA SOBRES", "SUCURSAL,PROVEEDOR,CLIENTE,OTROS")
            fijar("TIPOS DE COMPROBANTES A BUSCAR", "FACTURA,CHEQUE,ORDEN PAGO,RECIBO")
        End Try
    End Sub
End Class
