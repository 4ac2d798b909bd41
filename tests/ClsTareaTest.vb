Imports modEntities
Imports modComunicacion
Imports Xunit

''' <summary>The rules under the task form: the communication of a task and its dialogue lines.</summary>
Public Class ClsTareaTest
    Public Sub New()
        Iniciar()
    End Sub

    ''' <summary>
    ''' Builds a ClsTarea around an unsaved task with a fresh description, the given category and an
    ''' estado that defaults to INICIADA.
    ''' </summary>
    Private Function Cls(cat As tarea_categoria, Optional estado As String = "INICIADA") As ClsTarea
        Dim c As New ClsTarea
        c.Tarea = New tarea With {.descripcion = Unico("DESC"), .tarea_categoria_id = cat.id, .estado = estado}
        Return c
    End Function

    ''' <summary>
    ''' Counts the comunicacion_cat rows that carry the given description.
    ''' </summary>
    Private Function CantidadCategorias(descripcion As String) As Integer
        Return CInt(Escalar("SELECT COUNT(*) FROM comunicacion_cat WHERE descripcion = @p0", descripcion))
    End Function

    <Fact>
    Public Sub LaCategoriaDeLaComunicacionSeBuscaPorDescripcionOSeCrea()
        ' Only primera opens a transaction, and only it is committed. Exactly one comunicacion_cat
        ' row with the category's description is expected, so the second persist must reuse the
        ' row the first one created.
        Dim cat = NuevaCategoria(Unico("RECLAMO"))
        Dim primera = Cls(cat), segunda = Cls(cat, "FINALIZADA")
        primera.IniciarTrn()
        primera.PersistirComunicacion()
        segunda.PersistirComunicacion()
        primera.gettrn.Commit()

        Assert.Equal(1, CantidadCategorias(cat.descripcion))
        ' The created category must belong to "CLIENTE". Both communications point at it and at
        ' the branch's entity, and each communication's state matches its task's estado by name,
        ' INICIADA or FINALIZADA.
        Dim nueva = ClsEnumerados.Instancia.lst_ComunicacionCat.Single(Function(c) c.descripcion = cat.descripcion)
        Assert.Equal("CLIENTE", nueva.pertenece)
        Dim c1 = primera.Tarea.Comunicacion_linea.Comunicacion, c2 = segunda.Tarea.Comunicacion_linea.Comunicacion
        Assert.Equal({nueva.id, nueva.id}, {c1.comunicacion_cat_id, c2.comunicacion_cat_id})
        Assert.Equal(c1.id, primera.Tarea.Comunicacion_linea.comunicacion_id)
        Assert.Equal(ClsVariablesSesion.Instancia.Sucursal.entidad_id, c1.entidad_id)
        Dim estados = ClsEnumerados.Instancia.lst_ComunicacionEstado
        Assert.Equal(estados.Find(Function(e) e.nombre = "INICIADA").id, c1.comunicacion_estado_id)
        Assert.Equal(estados.Find(Function(e) e.nombre = "FINALIZADA").id, c2.comunicacion_estado_id)
    End Sub

    <Fact>
    Public Sub ReglasDelDialogo()
        ' The contact is inserted first so the task can name it as its entity; adding a dialogue
        ' with motivo 0 must throw.
        Dim cls = Me.Cls(NuevaCategoria(Unico("DIALOGO")))
        Dim contacto As New entidad With {.apellido = Unico("DIALOGO")}
        contacto.Insert(ClsVariablesSesion.Instancia.getConn, Nothing)
        cls.Tarea.entidad_id = contacto.id
        cls.IniciarTrn()
        cls.PersistirComunicacion()
        Assert.Throws(Of Exception)(Sub() cls.AgregarComoDialogo(True, 0))

        ' The first line is saved and linked to the task, with motivo "TAREA INICIADA", the
        ' description as its text, and the contact as its entity.
        cls.AgregarComoDialogo(False)
        Dim linea = cls.Tarea.Comunicacion_linea
        Assert.True(linea.id > 0)
        Assert.Equal(linea.id, cls.Tarea.comunicacion_linea_id)
        Assert.Equal(motivo.getMotivoId("TAREA INICIADA", 0, ""), linea.motivo_id)
        Assert.Equal(cls.Tarea.descripcion, linea.observaciones)
        Assert.Equal(contacto.id, linea.entidad_id)

        ' A second line goes on the same communication with the chosen motivo, and its text joins
        ' description and note, e.g. "DESC 1A2B3C4D | nota"; it is queried after the commit.
        cls.Tarea.observaciones = "nota"
        Dim otroMotivo = ClsEnumerados.Instancia.Motivos.First.id
        cls.AgregarComoDialogo(True, otroMotivo)
        cls.gettrn.Commit()
        Dim obs = cls.Tarea.descripcion & " | nota"
        Assert.Equal(linea.comunicacion_id, CInt(Escalar("SELECT comunicacion_id FROM comunicacion_linea WHERE observaciones = @p0", obs)))
        Assert.Equal(otroMotivo, CInt(Escalar("SELECT motivo_id FROM comunicacion_linea WHERE observaciones = @p0", obs)))
        Assert.Equal(2, CInt(Escalar("SELECT COUNT(*) FROM comunicacion_linea WHERE comunicacion_id = @p0", linea.comunicacion_id)))
    End Sub
End Class
