Imports modEntities
Imports modComunicacion
Imports Xunit

Public Class TareaTest
    Public Sub New()
        Iniciar()
    End Sub

    Private Function Leer(id As Integer) As tarea
        ' Calls FillListByFilter once for each state in lst_Estado_Tarea, joins the results, and
        ' takes the task with this id. It returns Nothing when no state's list holds it.
        Return ClsEnumerados.Instancia.lst_Estado_Tarea.SelectMany(Function(e) tarea.FillListByFilter(Sesion.getConn, 0, Nothing, Nothing, e, True, False, 0, 0)).FirstOrDefault(Function(t) t.id = id)
    End Function

    Private Function TareaPorDescripcion(texto As String) As tarea
        Dim id = Escalar("SELECT id FROM tarea WHERE descripcion LIKE @p0", texto & "%")
        Return If(id Is Nothing, Nothing, Leer(CInt(id)))
    End Function

    <Fact>
    Public Sub NuevaTareaConContactoYDialogo()
        Dim cat = NuevaCategoria(Unico("VISITA"))
        Dim contacto As New entidad With {.apellido = Unico("CONTACTO"), .nombre = "ANA", .telefonos = "4444-5555"}
        contacto.Insert(Sesion.getConn, Nothing)
        Using frm As New FrmTarea(contacto)
            frm.Show()
            ' The form built from an entity shows that entity's ApeyNom. It is disposed without
            ' saving.
            Assert.Equal(contacto.ApeyNom, frm.lblNyAEntidad.Text)
        End Using
        Dim descripcion = Unico("LLAMAR")
        Using frm As New FrmTarea(True)
            frm.Show()
            frm.txtDescripcion.Text = descripcion
            frm.cbxUsuarioResponsable.SelectedValue = Sesion.Usuario.id
            frm.cbxTareaCat.SelectedValue = cat.id
            ' The category must appear exactly once among the combo items: a count of 1, minus 1,
            ' equals 0.
            Assert.Equal(0, frm.cbxTareaCat.Items.Cast(Of tarea_categoria).Count(Function(c) c.id = cat.id) - 1)
            frm.cbxEstado.Text = "PROCESANDO"
            frm.cbxMotivoCmLn.SelectedValue = motivo.getMotivoId("TAREA INICIADA", 0, "")
            ' ElegirEntidad is called before the button is clicked, so the choice is already in
            ' place when the search runs. The phone then comes from the contact's telefonos.
            ElegirEntidad(contacto.apellido)
            frm.btnBuscarEntidad.PerformClick()
            Assert.Equal("4444-5555", frm.txtTEContacto.Text)
            Responder(DialogResult.OK)
            frm.btnGrabar.PerformClick()
            Assert.Equal(DialogResult.OK, frm.DialogResult)
        End Using

        Dim t = TareaPorDescripcion(descripcion)
        ' The stored description is the typed text, a CRLF, then "Contactar " with the contact's
        ' ApeyNom, a space and the phone. For example "X" becomes "X" & vbCrLf & "Contactar <name>
        ' 4444-5555".
        Assert.Equal(descripcion & vbCrLf & "Contactar " & contacto.ApeyNom & " 4444-5555", t.descripcion)
        Assert.Equal({Sesion.Usuario.id, Sesion.Usuario.id, contacto.id, cat.id}, {t.usuario_id_registro, t.usuario_id_responsable, t.entidad_id, t.tarea_categoria_id})
        Assert.Equal("PROCESANDO", t.estado)
        ' The communication line is found by its observaciones matching the task description. Its
        ' parent comunicacion must point at the contact and carry a category with the same
        ' description as the task category.
        Dim linea = CInt(Escalar("SELECT id FROM comunicacion_linea WHERE observaciones = @p0", t.descripcion))
        Dim com = CInt(Escalar("SELECT comunicacion_id FROM comunicacion_linea WHERE id = @p0", linea))
        Assert.Equal(contacto.id, CInt(Escalar("SELECT entidad_id FROM comunicacion WHERE id = @p0", com)))
        Assert.Equal(cat.descripcion, Escalar("SELECT c.descripcion FROM comunicacion m JOIN comunicacion_cat c ON c.id = m.comunicacion_cat_id WHERE m.id = @p0", com))
    End Sub

    <Fact>
    Public Sub SinDescripcionOSinResponsableNoSeGraba()
        Using frm As New FrmTarea(True)
            frm.Show()
            frm.cbxUsuarioResponsable.SelectedValue = Sesion.Usuario.id
            frm.btnGrabar.PerformClick()
            ' With an empty description, the first click puts this message on txtDescripcion.
            Assert.Equal("Indique una descripción.", frm.erpError.GetError(frm.txtDescripcion))
            frm.txtDescripcion.Text = Unico("SIN RESPONSABLE")
            ' An index of -1 clears the responsible user while the description is now filled in.
            frm.cbxUsuarioResponsable.SelectedIndex = -1
            frm.btnGrabar.PerformClick()
            Assert.Equal("Indique usuario responsable.", frm.erpError.GetError(frm.cbxUsuarioResponsable))
            Assert.Null(TareaPorDescripcion(frm.txtDescripcion.Text))
            ' No task was written and the form is still open.
            Assert.True(frm.Visible)
        End Using
    End Sub

    <Fact>
    Public Sub TareaExistenteFinalizadaConDescuento()
        Dim padre = NuevaCategoria(Unico("SALUDO"), "LLAMADO")
        Dim cat = NuevaCategoria(Unico("CUMPLE"), "", padre.id)
        Dim otra As New tarea_finalizacion With {.descripcion = "SIN RESPUESTA", .tarea_categoria_id = padre.id}
        Dim descuento As New tarea_finalizacion With {.descripcion = "CON DESCUENTO", .tarea_categoria_id = padre.id}
        otra.Insert(Sesion.getConn, Nothing)
        descuento.Insert(Sesion.getConn, Nothing)
        ClsEnumerados.Instancia.Tarea_Finalizaciones = Nothing
        Dim t = NuevaTarea(Sesion.Usuario.id, cat.id, "FINALIZADA")
        t = Leer(t.id)
        ' The parameter is set inside this test and set back to "0" in Finally. Later tests then
        ' see "0" even if an assertion fails.
        FijarParametro("MODIFICAR RESPONSABLE TAREA FINALIZADA", "1")
        Try
            Using frm As New FrmTarea(Sesion, t)
                frm.Show()
                Assert.True(frm.cbxUsuarioResponsable.Enabled)
                ' The child category's task offers the finalizations registered on its parent, in
                ' insertion order.
                Assert.Equal({otra.id, descuento.id}, frm.cbxFinalizacion.Items.Cast(Of tarea_finalizacion).Select(Function(f) f.id))
                frm.chkDescuento.Checked = True
                frm.txtObservaciones.Text = "segunda nota"
                Responder(DialogResult.No)
                ' The first save is answered No. The second is answered Yes then OK, and that one
                ' stores exactly one finalization, the discount one.
                frm.btnGrabar.PerformClick()
                Responder(DialogResult.Yes)
                Responder(DialogResult.OK)
                frm.btnGrabar.PerformClick()
            End Using
        Finally
            FijarParametro("MODIFICAR RESPONSABLE TAREA FINALIZADA", "0")
        End Try
        Assert.Equal(descuento.id, CInt(Escalar("SELECT tarea_finalizacion_id FROM tarea_tarea_finalizacion WHERE tarea_id = @p0", t.id)))
        Assert.Equal(1, CInt(Escalar("SELECT COUNT(*) FROM tarea_tarea_finalizacion WHERE tarea_id = @p0", t.id)))
        ' "primera nota" is never typed here, so it comes from the task created by NuevaTarea. The
        ' new note is added after it with a space, and a CRLF closes the result.
        Assert.Equal("primera nota segunda nota" & vbCrLf, Leer(t.id).observaciones)
    End Sub

    <Fact>
    Public Sub SoloElResponsableEditaYLosParametrosActuan()
        Dim cat = NuevaCategoria(Unico("AVISO"))
        Dim otro = OtroUsuario()
        Dim t = Leer(NuevaTarea(otro.id, cat.id).id)
        Try
            FijarParametro("MODIFICAR RESPONSABLE TAREA FINALIZADA", "1")
            Using frm As New FrmTarea(Sesion, t)
                frm.Show()
                ' The task belongs to another user, so the session user cannot change its
                ' responsible user or its description.
                Assert.False(frm.cbxUsuarioResponsable.Enabled)
                Assert.False(frm.txtDescripcion.Enabled)
                frm.cbxEstado.Text = "FINALIZADA"
                Responder(DialogResult.Yes)
                Responder(DialogResult.OK)
                frm.btnGrabar.PerformClick()
            End Using
            Dim leida = Leer(t.id)
            Assert.Equal("FINALIZADA", leida.estado)
            ' Finishing the task makes the session user responsible. fecha_hora_fin must be within
            ' two minutes of Now.
            Assert.Equal(Sesion.Usuario.id, leida.usuario_id_responsable)
            Assert.True(Math.Abs((leida.fecha_hora_fin - Now).TotalMinutes) < 2)

            FijarParametro("AGREGAR COMUNICACION LINEA DEFECTO", "1")
            ' The same task saved, then only edited (grabar False): the second one writes nothing.
            Dim descripcion = Unico("CON LINEA"), sinGrabar = Unico("SIN GRABAR")
            For Each texto In {descripcion, sinGrabar}
                Using frm As New FrmTarea(texto = descripcion)
                    frm.Show()
                    frm.txtDescripcion.Text = texto
                    frm.cbxUsuarioResponsable.SelectedValue = otro.id
                    frm.cbxTareaCat.SelectedValue = cat.id
                    Responder(DialogResult.OK)
                    frm.btnGrabar.PerformClick()
                End Using
            Next
            Dim nueva = TareaPorDescripcion(descripcion)
            Assert.Equal(otro.id, nueva.usuario_id_responsable)
            ' With "AGREGAR COMUNICACION LINEA DEFECTO" set to "1", the saved task gets a line
            ' with motive "TAREA INICIADA" on a communication in state "INICIADA".
            Assert.Equal(motivo.getMotivoId("TAREA INICIADA", 0, ""), nueva.Comunicacion_linea.motivo_id)
            Assert.Equal(ClsEnumerados.Instancia.lst_ComunicacionEstado.Find(Function(e) e.nombre = "INICIADA").id, nueva.Comunicacion_linea.Comunicacion.comunicacion_estado_id)
            Assert.Null(Escalar("SELECT id FROM comunicacion_linea WHERE observaciones = @p0", sinGrabar))
        Finally
            ' Both parameters are set back to "0" whatever the outcome of the test.
            FijarParametro("MODIFICAR RESPONSABLE TAREA FINALIZADA", "0")
            FijarParametro("AGREGAR COMUNICACION LINEA DEFECTO", "0")
        End Try
    End Sub
End Class
