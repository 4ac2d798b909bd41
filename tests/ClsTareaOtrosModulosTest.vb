Imports modEntities
Imports modComunicacion
Imports Xunit

''' <summary>ClsTarea's calls that other modules make: task batches, greetings, branch users, finishing.</summary>
Public Class ClsTareaOtrosModulosTest
    Public Sub New()
        Iniciar()
    End Sub

    ''' <summary>
    ''' Builds an unsaved task (EstadoFila "N") for the session's user, with its communication's
    ''' entity set to the branch's entity; a test passes a 40-character estado to make one task of a
    ''' batch fail.
    ''' </summary>
    Private Function Nueva(cat As tarea_categoria, Optional estado As String = "INICIADA") As tarea
        Dim t As New tarea With {.descripcion = Unico("LOTE"), .estado = estado, .tarea_categoria_id = cat.id, .usuario_id_responsable = Sesion.Usuario.id, .EstadoFila = "N"c}
        t.Comunicacion_linea.Comunicacion.entidad_id = Sesion.Sucursal.entidad_id
        Return t
    End Function

    Private Function Cuenta(cat As tarea_categoria) As Integer
        Return CInt(Escalar("SELECT COUNT(*) FROM tarea WHERE tarea_categoria_id = @p0", cat.id))
    End Function

    <Fact>
    Public Sub PersistirListaTareasTodoONada()
        ' A batch of two new tasks must save both, and the links must line up: the task's
        ' comunicacion_linea_id equals the line's id, and the line's comunicacion_id equals its
        ' communication's id.
        Dim cat = NuevaCategoria(Unico("LOTE"))
        Dim cls As New ClsTarea
        Dim lote = New List(Of tarea) From {Nueva(cat), Nueva(cat)}
        Assert.True(cls.PersistirListaTareas(lote))
        Assert.Equal(2, Cuenta(cat))
        Dim t = lote(1)
        Assert.Equal(t.comunicacion_linea_id, t.Comunicacion_linea.id)
        Assert.Equal(t.Comunicacion_linea.comunicacion_id, t.Comunicacion_linea.Comunicacion.id)

        ' In a mixed batch, a good task plus one with the 40-character estado, the save returns
        ' False after the queued OK answers its message. A count of 0 for cat2 shows that the good
        ' task was not kept either.
        Dim cat2 = NuevaCategoria(Unico("LOTE"))
        Dim malo = Nueva(cat2, New String("X"c, 40))
        Responder(DialogResult.OK)
        Assert.False(cls.PersistirListaTareas(New List(Of tarea) From {Nueva(cat2), malo}))
        Assert.Equal(0, Cuenta(cat2))
    End Sub

    <Fact>
    Public Sub FinalizarYTareasEnCurso()
        ' Both of the other user's tasks, one INICIADA by default and one CONFLICTO, are expected
        ' among the tasks in progress.
        Dim cat = NuevaCategoria(Unico("CURSO"))
        Dim otro = OtroUsuario()
        Dim t1 = NuevaTarea(otro.id, cat.id), t2 = NuevaTarea(otro.id, cat.id, "CONFLICTO")
        Dim cls As New ClsTarea
        cls.lst_Tarea = cls.BuscarTareasEnCurso(otro.id)
        Assert.Equal({t1.id, t2.id}, cls.lst_Tarea.Select(Function(t) t.id).OrderBy(Function(x) x))

        ' After ActualizarTarea on the current task, t2 must be the only task left, both in
        ' lst_Tarea and in a fresh search.
        cls.Tarea = cls.lst_Tarea.First
        cls.ActualizarTarea()
        Assert.Equal({t2.id}, cls.lst_Tarea.Select(Function(t) t.id))
        Assert.Equal({t2.id}, cls.BuscarTareasEnCurso(otro.id).Select(Function(t) t.id))

        ' Each PersistirFinalizacionTarea runs between IniciarTrn and a commit on gettrn. With
        ' EstadoFila "N" the link row is written; with "D" it is gone.
        Dim fin As New tarea_finalizacion With {.descripcion = "SIN RESPUESTA", .tarea_categoria_id = cat.id}
        fin.Insert(Sesion.getConn, Nothing)
        cls.Tarea_tarea_Finalizacion = New tarea_tarea_finalizacion With {.tarea_id = t1.id, .tarea_finalizacion_id = fin.id, .EstadoFila = "N"c}
        cls.IniciarTrn()
        cls.PersistirFinalizacionTarea()
        cls.gettrn.Commit()
        Assert.Equal(fin.id, CInt(Escalar("SELECT tarea_finalizacion_id FROM tarea_tarea_finalizacion WHERE tarea_id = @p0", t1.id)))
        cls.Tarea_tarea_Finalizacion.EstadoFila = "D"c
        cls.IniciarTrn()
        cls.PersistirFinalizacionTarea()
        cls.gettrn.Commit()
        Assert.Null(Escalar("SELECT id FROM tarea_tarea_finalizacion WHERE tarea_id = @p0", t1.id))
    End Sub

    <Fact>
    Public Sub SalutacionesYUsuariosDeLaEmpresa()
        ' Within a range of two days either side of now, only dentro is expected: fuera ended 30
        ' days ago, and sinProceso belongs to another category.
        Dim carta = NuevaCategoria(Unico("CARTA"), "CARTA")
        Dim dentro = NuevaTarea(Sesion.Usuario.id, carta.id, "FINALIZADA")
        Dim fuera = NuevaTarea(Sesion.Usuario.id, carta.id, "FINALIZADA")
        fuera.fecha_hora_fin = Now.AddDays(-30)
        fuera.Update(Sesion.getConn, Nothing)
        Dim sinProceso = NuevaTarea(Sesion.Usuario.id, NuevaCategoria(Unico("OTRA")).id, "FINALIZADA")
        Dim cls As New ClsTarea
        cls.GenerarListaTareasSalutacion(Now.AddDays(-2), Now.AddDays(2))
        Dim ids = cls.lst_Tarea.Select(Function(t) t.id).ToList
        Assert.Contains(dentro.id, ids)
        Assert.DoesNotContain(fuera.id, ids)
        Assert.DoesNotContain(sinProceso.id, ids)

        Dim vendedor = OtroUsuario()
        If CInt(Escalar("SELECT COUNT(*) FROM rol WHERE nombre = 'VENDEDOR'")) = 0 Then Escalar("INSERT INTO rol (nombre) VALUES ('VENDEDOR')")
        Escalar("INSERT INTO usuario_rol (usuario_id, rol_id) SELECT @p0, id FROM rol WHERE nombre = 'VENDEDOR' LIMIT 1", vendedor.id)
        ClsEnumerados.Instancia.Roles = Nothing
        ClsEnumerados.Instancia.Usuario_Roles = Nothing
        Assert.Equal("TODOS", cls.lst_UsuarioSalutacion.First.Entidad.apellido)
        Assert.Contains(cls.lst_UsuarioSalutacion, Function(u) u.id = vendedor.id)
        Assert.DoesNotContain(cls.lst_UsuarioSalutacion, Function(u) u.id = Sesion.Usuario.id AndAlso
                              Not ClsEnumerados.Instancia.Usuario_Roles.Exists(Function(ur) ur.usuario_id = u.id))

        ' The combo sits on a shown form; filling it for a new empresa must list both the session
        ' user's and the seller's usuario text.
        ClsEnumerados.Instancia.lst_Sucursal = Nothing
        Using frm As New Form, cbx As New ComboBox
            frm.Controls.Add(cbx)
            frm.Show()
            cls.FillcbxbyUsuarioEmpresa(cbx, New empresa)
            Dim textos = cbx.Items.Cast(Of Object).Select(Function(i) cbx.GetItemText(i)).ToList
            Assert.Contains(Sesion.Usuario.usuario, textos)
            Assert.Contains(vendedor.usuario, textos)
        End Using
    End Sub
End Class
