Imports System.Reflection
Imports modEntities
Imports modComunicacion
Imports Xunit

''' <summary>Surveys: questions, surveys, the questions of a survey, and answering one.</summary>
Public Class EncuestaTest
    Public Sub New()
        Iniciar()
    End Sub

    ''' <summary>
    ''' The session's shared connection, used by the helpers below to write fixtures straight to the
    ''' tables without going through the forms.
    ''' </summary>
    Private ReadOnly Property Conn As MySql.Data.MySqlClient.MySqlConnection
        Get
            Return ClsVariablesSesion.Instancia.getConn
        End Get
    End Property

    ''' <summary>
    ''' T must be the type the grid is bound to, otherwise CType fails on the first row.
    ''' </summary>
    Private Function Filas(Of T)(dgv As DataGridView) As List(Of T)
        Return dgv.Rows.Cast(Of DataGridViewRow).Select(Function(r) CType(r.DataBoundItem, T)).ToList
    End Function

    ''' <summary>
    ''' Inserts the question directly and returns it; callers then read its id, as Vincular does, so
    ''' Insert must leave the new id on the object.
    ''' </summary>
    Private Function NuevaPregunta(texto As String, tipo As String, Optional observacion As Boolean = False, Optional baja As Boolean = False) As pregunta
        Dim p As New pregunta With {.pregunta = texto, .tipo = tipo, .observacion = observacion, .baja = baja}
        p.Insert(Conn, Nothing)
        Return p
    End Function

    ''' <summary>
    ''' A fin of #1/1/1900# is the "no end" value: FiltroDeEncuestasAbiertasYTerminadas shows such a
    ''' survey counted as open.
    ''' </summary>
    Private Function NuevaEncuesta(nombre As String, Optional fin As Date = #1/1/1900#) As encuesta
        Dim e As New encuesta With {.nombre = nombre, .descripcion = "DE PRUEBA", .inicio = Date.Today, .fin = fin}
        e.Insert(Conn, Nothing)
        Return e
    End Function

    ''' <summary>
    ''' Writes one encuesta_pregunta row per question, in argument order, linking them to the given
    ''' survey.
    ''' </summary>
    Private Sub Vincular(e As encuesta, ParamArray preguntas() As pregunta)
        For Each p In preguntas
            Dim ep As New encuesta_pregunta With {.encuesta_id = e.id, .pregunta_id = p.id}
            ep.Insert(Conn, Nothing)
        Next
    End Sub

    ''' <summary>
    ''' Loads every answer and filters in memory by survey, so only answers for this test's survey
    ''' are counted.
    ''' </summary>
    Private Function Respuestas(e As encuesta) As List(Of encuesta_respuesta)
        Return encuesta_respuesta.FillList(Conn).FindAll(Function(r) r.encuesta_id = e.id)
    End Function

    ''' <summary>
    ''' LinkLabel has no PerformClick, so the protected OnLinkClicked is invoked by name with the
    ''' label's first link, as a real click would.
    ''' </summary>
    Private Sub Enlace(lnk As LinkLabel)
        Disparar(lnk, "OnLinkClicked", New LinkLabelLinkClickedEventArgs(lnk.Links(0)))
    End Sub

    <Fact>
    Public Sub PreguntaNuevaModificarBajaYBuscar()
        Dim texto = Unico("PREGUNTA")
        Dim alta = Unico("ALTA")
        ' The row gets id MAX(id)+101 to leave a gap. For example, with a highest id of 40 it gets
        ' 141. The next assertion then shows NUDnumeroP holds the found row's id and not a count
        ' of rows.
        Escalar("INSERT INTO pregunta (id, pregunta, tipo) SELECT MAX(id) + 101, @p0, 'COMENTARIO' FROM pregunta", alta)
        Using frm As New FrmPregunta(ClsVariablesSesion.Instancia)
            frm.Show()
            frm.txtBuscar.Text = alta
            frm.btnBuscar.PerformClick()
            Assert.Equal(CDec(Filas(Of pregunta)(frm.dgvPregunta).Single.id), frm.NUDnumeroP.Value)
            frm.btnNuevo.PerformClick()
            frm.txtPregunta.Text = texto
            ' Index 1 of cbxTipo is the "VALORACION" type checked below.
            frm.cbxTipo.SelectedIndex = 1
            frm.chkObsrvacion.Checked = True
            frm.btnGuardar.PerformClick()
            frm.txtBuscar.Text = texto
            frm.btnBuscar.PerformClick()
            Dim fila = Filas(Of pregunta)(frm.dgvPregunta).Single
            Assert.Equal("VALORACION", fila.tipo)
            Assert.True(fila.observacion)

            frm.btnModificar.PerformClick()
            frm.txtPregunta.Text = texto & " CAMBIADA"
            ' Saving with chkBaja checked removes the question from the default grid; chkVerBajas
            ' brings it back with its changed text.
            frm.chkBaja.Checked = True
            frm.btnGuardar.PerformClick()
            Assert.Empty(Filas(Of pregunta)(frm.dgvPregunta))
            frm.chkVerBajas.Checked = True
            Assert.Equal(texto & " CAMBIADA", Filas(Of pregunta)(frm.dgvPregunta).Single.pregunta)
            ' Searching with the lower-cased text returns no rows here, unlike the upper-case
            ' searches above.
            frm.txtBuscar.Text = texto.ToLower
            frm.btnBuscar.PerformClick()
            Assert.Empty(Filas(Of pregunta)(frm.dgvPregunta))

            ' Saving a new question with no text is refused with an ErrorProvider message, and
            ' btnGuardar stays enabled.
            frm.btnNuevo.PerformClick()
            frm.btnGuardar.PerformClick()
            Assert.Equal("por favor ingrese la pregunta", frm.ErrorProvider1.GetError(frm.txtPregunta))
            Assert.True(frm.btnGuardar.Enabled)
        End Using
        ' Across the whole test exactly one stored question starts with texto: the renamed one,
        ' since " CAMBIADA" keeps the prefix and the empty save stored nothing.
        Assert.Single(pregunta.FillList(Conn).FindAll(Function(p) p.pregunta.StartsWith(texto)))
    End Sub

    <Fact>
    Public Sub EncuestaNuevaModificarBajaYEliminar()
        Dim nombre = Unico("ENCUESTA")
        Using frm As New FrmEncuesta(ClsVariablesSesion.Instancia)
            frm.Show()
            frm.btnNuevo.PerformClick()
            frm.txtNombre.Text = nombre
            frm.dtpInicio.Value = Date.Today
            frm.dtpFin.Value = Date.Today.AddDays(30)
            frm.txtDescripcion.Text = "PRIMERA"
            frm.btnGuardar.PerformClick()
            frm.txtBuscar.Text = nombre
            frm.btnBuscar.PerformClick()
            Assert.Equal("PRIMERA", Filas(Of encuesta)(frm.dgvEncuestas).Single.descripcion)

            frm.btnModificar.PerformClick()
            ' Moving fin to yesterday marks the survey as ended, so it drops out of the default
            ' list; cbxBajas shows ended surveys again.
            frm.dtpFin.Value = Date.Today.AddDays(-1)
            frm.dtpInicio.Value = Date.Today.AddDays(-10)
            frm.btnGuardar.PerformClick()
            Assert.Empty(Filas(Of encuesta)(frm.dgvEncuestas))
            frm.cbxBajas.Checked = True
            Dim fila = Filas(Of encuesta)(frm.dgvEncuestas).Single
            Assert.Equal(Date.Today.AddDays(-1), fila.fin)

            ' Eliminar confirms with Yes and reports with OK; afterwards FillById returns Nothing,
            ' so the row is deleted from the table, not just hidden.
            Responder(DialogResult.Yes)
            Responder(DialogResult.OK)
            frm.btnEliminar.PerformClick()
            Assert.Empty(Filas(Of encuesta)(frm.dgvEncuestas))
            Assert.Null(encuesta.FillById(fila.id, Conn))

            frm.btnNuevo.PerformClick()
            frm.btnGuardar.PerformClick()
            Assert.Equal("por favor ingrese el nombre", frm.ErrorProvider1.GetError(frm.txtNombre))
            frm.txtNombre.Text = nombre
            ' A start date after the end date puts an error on dtpInicio and blocks the save.
            frm.dtpInicio.Value = Date.Today.AddDays(2)
            frm.dtpFin.Value = Date.Today
            frm.btnGuardar.PerformClick()
            Assert.NotEqual("", frm.ErrorProvider1.GetError(frm.dtpInicio))
            Assert.True(frm.btnGuardar.Enabled)

            frm.dtpInicio.Value = Date.Today
            ' A 101-character name is refused with a single message, captured through Leer, that
            ' mentions "nombre", and the form stays editable.
            frm.txtNombre.Text = New String("X"c, 101)
            Dim mensajes As New List(Of String)
            Leer(mensajes)
            frm.btnGuardar.PerformClick()
            Assert.Contains("nombre", mensajes.Single)
            Assert.True(frm.btnGuardar.Enabled)
        End Using
        ' No survey with this name remains: the one saved first was deleted, and every later save
        ' was refused.
        Assert.DoesNotContain(encuesta.FillList(Conn), Function(e) e.nombre = nombre)
    End Sub

    <Fact>
    Public Sub GenerarEncuestaAgregaYQuitaPreguntas()
        Dim prefijo = Unico("GEN")
        Dim enc = NuevaEncuesta(prefijo & " ENCUESTA")
        ' The fixtures are one question already linked, two free ones and one de baja; only the
        ' two free ones may be offered for adding.
        Dim ya = NuevaPregunta(prefijo & " YA", "COMENTARIO")
        Dim p1 = NuevaPregunta(prefijo & " UNO", "VALORACION")
        Dim p2 = NuevaPregunta(prefijo & " DOS", "SI/NO")
        NuevaPregunta(prefijo & " DE BAJA", "SI/NO", baja:=True)
        Vincular(enc, ya)
        Using frm As New FrmGenerarEncuesta(ClsVariablesSesion.Instancia)
            frm.Show()
            ' Typing in the search boxes filters the grids without pressing any button.
            frm.txtBuscarEncuesta.Text = prefijo
            frm.txtBuscarPreguntas.Text = prefijo
            Assert.Equal(enc.id, Filas(Of encuesta)(frm.dgvEncuestas).Single.id)
            ' In the grid of linked questions, the column named "Pregunta_Número" shows the
            ' question text.
            Assert.Equal(prefijo & " YA", frm.dgvEncuestasPreguntas.Rows.Cast(Of DataGridViewRow).Single.Cells("Pregunta_Número").Value)
            ' The ids are sorted because only membership is checked: the linked question and the
            ' one de baja are left out.
            Assert.Equal({p1.id, p2.id}, Filas(Of pregunta)(frm.dgvPreguntas).Select(Function(p) p.id).OrderBy(Function(i) i))

            ' Adding every selected question raises the link count from 1 to 3 and empties the
            ' grid of free questions.
            frm.dgvPreguntas.SelectAll()
            Responder(DialogResult.OK)
            frm.btnAgregarEncuesta.PerformClick()
            Assert.Equal(3, encuesta_pregunta.FillListByEncuesta(enc.id, Conn).Count)
            Assert.Equal(3, frm.dgvEncuestasPreguntas.RowCount)
            Assert.Empty(Filas(Of pregunta)(frm.dgvPreguntas))

            frm.dgvEncuestasPreguntas.ClearSelection()
            ' Only the link to ya is selected, so removing it leaves p1 and p2 linked and returns
            ' ya to the free list.
            frm.dgvEncuestasPreguntas.Rows.Cast(Of DataGridViewRow).First(Function(r) CType(r.DataBoundItem, encuesta_pregunta).pregunta_id = ya.id).Selected = True
            Responder(DialogResult.OK)
            frm.btnRemoverEntcuestaPregunta.PerformClick()
            Assert.Equal({p1.id, p2.id}, encuesta_pregunta.FillListByEncuesta(enc.id, Conn).Select(Function(l) l.pregunta_id).OrderBy(Function(i) i))
            Assert.Equal(prefijo & " YA", Filas(Of pregunta)(frm.dgvPreguntas).Single.pregunta)

            Dim otra = NuevaPregunta(prefijo & " OTRA", "COMENTARIO")
            ' The admin form that the link opens is closed with Cancel; on return the grid
            ' reloads, so a question created meanwhile appears.
            Responder(DialogResult.Cancel, "FrmPregunta")
            Enlace(frm.lnkAdminPreguntas)
            Assert.Contains(otra.id, Filas(Of pregunta)(frm.dgvPreguntas).Select(Function(p) p.id))
            Dim otraEnc = NuevaEncuesta(prefijo & " OTRA")
            ' The same reload happens after the survey admin form closes.
            Responder(DialogResult.Cancel, "FrmEncuesta")
            Enlace(frm.lnkAdminEncuestas)
            Assert.Contains(otraEnc.id, Filas(Of encuesta)(frm.dgvEncuestas).Select(Function(e) e.id))
        End Using
    End Sub

    <Fact>
    Public Sub ResponderEncuestaDesdeElInicio()
        Dim prefijo = Unico("RESP")
        Dim ent As New entidad With {.apellido = prefijo, .nombre = "JUAN"}
        ent.Insert(Conn, Nothing)
        Dim enc = NuevaEncuesta(prefijo)
        Dim com = NuevaPregunta(prefijo & " COMENTARIO", "COMENTARIO", observacion:=True)
        Dim val = NuevaPregunta(prefijo & " VALORACION", "VALORACION")
        Dim sino = NuevaPregunta(prefijo & " SINO", "SI/NO")
        Vincular(enc, com, val, sino)
        ' The form is built through Inicio.CrearFormulario from an argument array naming Form2 and
        ' the entity id, as at startup.
        Using frm = CType(Inicio.CrearFormulario({"Form2", ent.id.ToString}), Form2)
            frm.Show()
            Assert.Equal("Encuesta a " & prefijo & " JUAN", frm.Text)
            frm.ComboBox1.SelectedItem = frm.ComboBox1.Items.Cast(Of encuesta).Single(Function(e) e.id = enc.id)
            ' Control names are a prefix, the survey id and the question id joined as text, with
            ' one prefix per question type. For example, survey 5 and valoracion question 12 give
            ' "nudPregunta512".
            Dim ctl = Function(n As String) frm.Panel1.Controls(n & enc.id & If(n = "nudPregunta", val.id, If(n = "cbxEval", sino.id, com.id)))
            Assert.IsType(Of TextBox)(ctl("txtPregunta"))
            Assert.Equal(10D, CType(ctl("nudPregunta"), NumericUpDown).Maximum)
            Assert.Equal({"SI", "NO", "NO SABE"}, CType(ctl("cbxEval"), ComboBox).Items.Cast(Of String))
            ' Only a question with observacion True gets an observation box.
            Assert.NotNull(frm.Panel1.Controls("txtObservacion" & enc.id & com.id))
            Assert.Null(frm.Panel1.Controls("txtObservacion" & enc.id & val.id))
            ' The answer controls start disabled until btnEditar is pressed.
            Assert.False(ctl("txtPregunta").Enabled)

            frm.btnEditar.PerformClick()
            Assert.True(ctl("txtPregunta").Enabled)
            ' An empty comment answer is refused with "Indique el dato", and nothing is stored for
            ' the survey.
            frm.btnGuardar.PerformClick()
            Assert.Equal("Indique el dato", frm.ErrorProvider1.GetError(ctl("txtPregunta")))
            Assert.Empty(Respuestas(enc))

            ctl("txtPregunta").Text = "MUY BIEN"
            frm.Panel1.Controls("txtObservacion" & enc.id & com.id).Text = "NADA MAS"
            CType(ctl("nudPregunta"), NumericUpDown).Value = 7
            ' Index 2 is "NO SABE", the third item listed above.
            CType(ctl("cbxEval"), ComboBox).SelectedIndex = 2
            frm.btnGuardar.PerformClick()
        End Using
        Dim r = Respuestas(enc).ToDictionary(Function(x) x.pregunta_id)
        Assert.Equal(3, r.Count)
        Assert.Equal("MUY BIEN", r(com.id).valor)
        Assert.Equal("NADA MAS", r(com.id).observacion)
        Assert.Equal("7", r(val.id).valor)
        Assert.Equal("NO SABE", r(sino.id).valor)
        Assert.All(r.Values, Sub(x) Assert.Equal(ent.id, x.entidad_id))
        ' All three answers share one fechahora, so a single timestamp is taken for the whole
        ' save.
        Assert.Single(r.Values.Select(Function(x) x.fechahora).Distinct)
    End Sub

    <Fact>
    Public Sub LlamadasDeLasClasesDeEncuesta()
        Dim prefijo = Unico("CLS")
        Dim enc = NuevaEncuesta(prefijo)
        Dim p1 = NuevaPregunta(prefijo & " UNO", "COMENTARIO")
        Dim p2 = NuevaPregunta(prefijo & " DOS", "COMENTARIO")
        Dim cls As New ClsEncuesta(ClsVariablesSesion.Instancia)
        cls.CargarEncuestas()
        Assert.Equal(prefijo, cls.ObtenerEncuestas(enc.id).Single.nombre)

        cls.Encuesta = enc
        ' The grid is placed on a shown form so that binding produces rows and SelectAll has
        ' something to select.
        Using frm As New Form, dgv As New DataGridView With {.DataSource = New List(Of pregunta) From {p1, p2}, .SelectionMode = DataGridViewSelectionMode.FullRowSelect}
            frm.Controls.Add(dgv)
            frm.Show()
            dgv.SelectAll()
            ' EstadoFila "N" marks the link as new; saving with "N" then links each selected
            ' question to cls.Encuesta and adds it to enc.lstEncuestaPregunta.
            cls.EncuestaPregunta.EstadoFila = "N"c
            cls.PersistirEncuestaPregunta(dgv, "N")
            Assert.Equal({p1.id, p2.id}, enc.lstEncuestaPregunta.Select(Function(l) l.pregunta_id).OrderBy(Function(i) i))

            cls.CargarEncuestasPreguntas()
            ' FindEncuestasPreguntas returns an untyped value, so it is cast to IEnumerable(Of
            ' Object) before counting.
            Dim pares = CType(cls.FindEncuestasPreguntas(enc.id, cls.Encuesta.lstEncuestaPregunta), IEnumerable(Of Object))
            Assert.Equal(2, pares.Count)

            ' After the list is cleared it is read again and bound to the grid; the "D" pass below
            ' must leave no stored links, so this list has to hold the saved rows.
            enc.lstEncuestaPregunta = Nothing
            dgv.DataSource = enc.lstEncuestaPregunta.ToList
            dgv.SelectAll()
            ' With the grid bound to encuesta_pregunta rows, "D" deletes each selected link.
            cls.PersistirEncuestaPregunta(dgv, "D")
            Assert.Empty(encuesta_pregunta.FillListByEncuesta(enc.id, Conn))
            dgv.DataSource = New List(Of pregunta) From {p1}
            dgv.SelectAll()
            cls.PersistirEncuestaPregunta(dgv, "N")
            Assert.Equal(p1.id, encuesta_pregunta.FillListByEncuesta(enc.id, Conn).Single.pregunta_id)
            ' A raw delete removes every link, so the ClsEncuesta_Pregunta checks below start with
            ' none.
            Escalar("DELETE FROM encuesta_pregunta WHERE encuesta_id = @p0", enc.id)
        End Using

        Dim cep As New ClsEncuesta_Pregunta
        ' EstadoFila decides what PersistirEncuestaPregunta does: "N" inserts the link and "D"
        ' deletes it.
        cep.EncuestaPregunta = New encuesta_pregunta With {.encuesta_id = enc.id, .pregunta_id = p1.id, .EstadoFila = "N"c}
        cep.PersistirEncuestaPregunta()
        Dim link = encuesta_pregunta.FillListByEncuesta(enc.id, Conn).Single
        ' A link loaded back carries the names of its question and its survey.
        Assert.Equal(p1.pregunta, link.vPreguntaNombre)
        Assert.Equal(prefijo, link.vEncuestaNombre)
        link.EstadoFila = "D"c
        cep.EncuestaPregunta = link
        cep.PersistirEncuestaPregunta()
        Assert.Empty(encuesta_pregunta.FillListByEncuesta(enc.id, Conn))

        Dim cer As New ClsEncuestaRespuesta
        cer.EncuestaRespuesta = New encuesta_respuesta With {.encuesta_id = enc.id, .pregunta_id = p2.id, .entidad_id = 1, .valor = "SI", .fechahora = Date.Now, .EstadoFila = "N"c}
        cer.PersistirEncuestaRespuesta()
        Assert.Equal("SI", Respuestas(enc).Single.valor)
    End Sub

    <Fact>
    Public Sub FiltroDeEncuestasAbiertasYTerminadas()
        Dim hoy = Date.Today
        Dim cls As New ClsEncuesta
        ' The end dates are set in memory, with no database, to test only the open/ended split.
        cls.lstEncuesta = New List(Of encuesta) From {
            New encuesta With {.nombre = "SIN FIN", .fin = #1/1/1900#},
            New encuesta With {.nombre = "MAÑANA", .fin = hoy.AddDays(1)},
            New encuesta With {.nombre = "HOY", .fin = hoy},
            New encuesta With {.nombre = "AYER", .fin = hoy.AddDays(-1)}}
        ' Open means no end (1900) or an end after today, so a survey ending today already counts
        ' as ended. Leaving out the second argument behaves like False.
        Assert.Equal({"SIN FIN", "MAÑANA"}, cls.FindEncuesta("", False).Select(Function(e) e.nombre))
        Assert.Equal({"HOY", "AYER"}, cls.FindEncuesta("", True).Select(Function(e) e.nombre))
        Assert.Equal({"SIN FIN", "MAÑANA"}, cls.FindEncuesta("").Select(Function(e) e.nombre))
        ' "AY" matches only AYER, which is ended, so the name filter and the open filter both
        ' apply.
        Assert.Empty(cls.FindEncuesta("AY", False))
    End Sub

    <Fact>
    Public Sub RespuestaSinElegirEnLaListaSeRechaza()
        Dim prefijo = Unico("VAL")
        Dim enc = NuevaEncuesta(prefijo)
        Dim sino = NuevaPregunta(prefijo & " SINO", "SI/NO")
        Vincular(enc, sino)
        Using frm As New Form2(ClsVariablesSesion.Instancia, New entidad)
            frm.Show()
            frm.ComboBox1.SelectedItem = frm.ComboBox1.Items.Cast(Of encuesta).Single(Function(e) e.id = enc.id)
            frm.btnEditar.PerformClick()
            Dim cbx = CType(frm.Panel1.Controls("cbxEval" & enc.id & sino.id), ComboBox)
            ' A value typed into the combo that is not in its list is refused like an empty
            ' answer.
            cbx.Text = "QUIZAS"
            frm.btnGuardar.PerformClick()
            Assert.Equal("Indique el dato", frm.ErrorProvider1.GetError(cbx))
            Assert.Empty(Respuestas(enc))
        End Using
    End Sub
End Class
