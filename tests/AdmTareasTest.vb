Imports System.Reflection
Imports modEntities
Imports modComunicacion
Imports Xunit

''' <summary>The two task lists (FrmAdmTareas and FrmAdmAlertas) walked through the same steps.</summary>
Public Class AdmTareasTest
    ''' <summary>
    ''' Iniciar clears any answers left queued by an earlier test and starts the session only when
    ''' no user is loaded yet, so every test shares the user and branch read from the settings.
    ''' </summary>
    Public Sub New()
        Iniciar()
    End Sub

    ''' <summary>
    ''' The ids are sorted so that assertions compare which tasks are listed, whatever order the
    ''' grid shows them in; a row whose DataBoundItem is not a tarea makes the cast throw.
    ''' </summary>
    Private Shared Function Ids(grid As DataGridView) As Integer()
        Return grid.Rows.Cast(Of DataGridViewRow).Select(Function(r) CType(r.DataBoundItem, tarea).id).OrderBy(Function(x) x).ToArray
    End Function

    ''' <summary>
    ''' Single throws when the task is missing or listed twice, so each lookup also checks that the
    ''' task appears exactly once.
    ''' </summary>
    Private Shared Function Fila(grid As DataGridView, t As tarea) As DataGridViewRow
        Return grid.Rows.Cast(Of DataGridViewRow).Single(Function(r) CType(r.DataBoundItem, tarea).id = t.id)
    End Function

    ''' <summary>
    ''' Makes the task's first cell current, then raises OnCellMouseDoubleClick by reflection on
    ''' column 0 of that row, with the left button and a click count of 2, as a user's double click
    ''' would.
    ''' </summary>
    Private Shared Sub DobleClic(grid As DataGridView, t As tarea)
        grid.CurrentCell = Fila(grid, t).Cells(0)
        Disparar(grid, "OnCellMouseDoubleClick", New DataGridViewCellMouseEventArgs(0, grid.CurrentRow.Index, 0, 0, New MouseEventArgs(MouseButtons.Left, 2, 0, 0, 0)))
    End Sub

    ''' <summary>
    ''' Inserts a communication and one line of it saying "hola", by the session's user and branch,
    ''' then points the task at that line and saves it; the dialogues check at the end of Recorrer
    ''' expects exactly this line.
    ''' </summary>
    Private Function ConDialogo(t As tarea) As tarea
        Dim com As New comunicacion With {.fecha_hora = Now}
        com.Insert(Sesion.getConn, Nothing)
        Dim linea As New comunicacion_linea With {.comunicacion_id = com.id, .observaciones = "hola", .usuario_id = Sesion.Usuario.id, .sucursal_id = Sesion.Sucursal.id, .fechahora = Now}
        linea.Insert(Sesion.getConn, Nothing)
        t.comunicacion_linea_id = linea.id
        t.Update(Sesion.getConn, Nothing)
        Return t
    End Function

    ''' <summary>
    ''' Seeds a fresh category with four tasks: vencida (mine, due yesterday, with a dialogue),
    ''' ajena (another user's, PROCESANDO, registered by me), finHoy and finVieja (mine, FINALIZADA,
    ''' ended now and 60 days ago). Both list forms then go through the same steps against these
    ''' four.
    ''' </summary>
    Private Sub Recorrer(frm As Form, grid As DataGridView, cbxCategoria As ComboBox, btnNueva As Button)
        Dim yo = Sesion.Usuario.id, otro = OtroUsuario()
        Dim cat = NuevaCategoria(Unico("LISTA"))
        Dim vencida = NuevaTarea(yo, cat.id)
        vencida.fecha_hora_fin = Now.AddDays(-1)
        ConDialogo(vencida)
        Dim ajena = NuevaTarea(otro.id, cat.id, "PROCESANDO")
        ajena.usuario_id_registro = yo
        ajena.Update(Sesion.getConn, Nothing)
        Dim finHoy = NuevaTarea(yo, cat.id, "FINALIZADA")
        Dim finVieja = NuevaTarea(yo, cat.id, "FINALIZADA")
        finHoy.fecha_hora_fin = Now
        finHoy.Update(Sesion.getConn, Nothing)
        finVieja.fecha_hora_fin = Now.AddDays(-60)
        finVieja.Update(Sesion.getConn, Nothing)
        ClsEnumerados.Instancia.lst_TareaCategoria = Nothing

        ' Mono's grid tells DataBindingComplete only when its DataSource is set, so colours and count are read on the first list.
        frm.Show()
        ' With the opening filter, the overdue task's row takes lblVencidas' colour, and the count
        ' label reads "#" plus the number of rows, e.g. "#5" for five.
        Assert.Equal(CType(Privado(frm, "lblVencidas"), Label).BackColor, Fila(grid, vencida).DefaultCellStyle.BackColor)
        Assert.Equal("#" & grid.Rows.Count, CType(Privado(frm, "lblCantTareas"), Label).Text)
        Dim btnBuscar = CType(Privado(frm, "btnBuscar"), Button)
        ' Narrowed to the new category, the default view keeps only vencida: ajena is assigned to
        ' another user, and finHoy and finVieja are finished.
        cbxCategoria.SelectedValue = cat.id
        btnBuscar.PerformClick()
        Assert.Equal({vencida.id}, Ids(grid))

        CType(Privado(frm, "rbtRegistradas"), RadioButton).Checked = True
        btnBuscar.PerformClick()
        Assert.Equal({vencida.id, ajena.id}, Ids(grid))
        ' The callback closes any FrmTarea that the double click on ajena opens, so the walk goes
        ' on; Stop removes it before the later callbacks are set.
        Dim sinAbrir = AlAbrir(Of FrmTarea)(Sub(f) f.Close())
        DobleClic(grid, ajena)
        sinAbrir.Stop()
        CType(Privado(frm, "rbtAsignadas"), RadioButton).Checked = True

        ' Showing finished tasks within the last seven days yields vencida and finHoy; finVieja,
        ' ended 60 days ago, falls outside the range.
        Dim lkl = CType(Privado(frm, "lklFinalizada"), LinkLabel)
        Disparar(lkl, "OnLinkClicked", New LinkLabelLinkClickedEventArgs(lkl.Links(0)))
        Dim fechas = CType(Privado(frm, "ucFechaAmigable"), UC_FechaAmigable.UcFechaAmigable)
        fechas.FechaDesde = Today.AddDays(-7)
        fechas.FechaHasta = Today
        btnBuscar.PerformClick()
        Assert.Equal({vencida.id, finHoy.id}, Ids(grid))

        ' Typing finHoy's description into the grid finder must leave exactly one row selected,
        ' and that row must be finHoy's.
        CType(Privado(frm, "GridFinder1"), modFunciones.GridFinder).txtBuscar.Text = finHoy.descripcion
        Assert.Equal(finHoy.id, CType(grid.SelectedRows.Cast(Of DataGridViewRow).Single.DataBoundItem, tarea).id)

        ' The OK is queued before Grabar because the message box is modal; Responder's timer
        ' closes it while it is shown. The expected observaciones are "primera nota" followed by
        ' the new note and a line break.
        AlAbrir(Of FrmTarea)(Sub(f)
                                 f.txtObservaciones.Text = "vista"
                                 Responder(DialogResult.OK)
                                 f.btnGrabar.PerformClick()
                             End Sub)
        DobleClic(grid, vencida)
        Assert.Equal("primera nota vista" & vbCrLf, CType(Fila(grid, vencida).DataBoundItem, tarea).observaciones)

        ' Unico makes the description unique, so Assert.Contains can only match the task saved
        ' through btnNueva's form.
        Dim descripcion = Unico("NUEVA")
        AlAbrir(Of FrmTarea)(Sub(f)
                                 f.txtDescripcion.Text = descripcion
                                 f.cbxUsuarioResponsable.SelectedValue = yo
                                 f.cbxTareaCat.SelectedValue = cat.id
                                 Responder(DialogResult.OK)
                                 f.btnGrabar.PerformClick()
                             End Sub)
        btnNueva.PerformClick()
        Assert.Contains(grid.Rows.Cast(Of DataGridViewRow), Function(r) CType(r.DataBoundItem, tarea).descripcion = descripcion)

        ' The dialogues window opened last is the one taken, and Using disposes it; its grid must
        ' hold the single "hola" line that ConDialogo wrote.
        grid.CurrentCell = Fila(grid, vencida).Cells(0)
        CType(Privado(frm, "btnVerDiáologos"), ToolStripMenuItem).PerformClick()
        Using dialogos = Application.OpenForms.OfType(Of FrmDialogos).Last
            Assert.Equal("hola", CType(dialogos.dgvLineas.Rows.Cast(Of DataGridViewRow).Single.DataBoundItem, comunicacion_linea).observaciones)
        End Using
    End Sub

    ''' <summary>
    ''' The walk runs on the tasks form with its own grid, category combo and new-task button.
    ''' </summary>
    <Fact>
    Public Sub AdministradorDeTareas()
        Using frm As New FrmAdmTareas
            Recorrer(frm, frm.dgvTareas, frm.cbxTareaCategoria, frm.btnNuevaTarea)
        End Using
    End Sub

    ''' <summary>
    ''' The same walk on the alerts form, through that form's own controls.
    ''' </summary>
    <Fact>
    Public Sub AdministradorDeAlertas()
        Using frm As New FrmAdmAlertas
            Recorrer(frm, frm.dgvAlertas, frm.cbxAlertaCategoria, frm.btnNuevaAlerta)
        End Using
    End Sub
End Class
