Imports modEntities

''' <summary>What the task tests share: rows made for one test, and the session's caches read anew.</summary>
Friend Module TareaAyuda
    Public Function Escalar(sql As String, ParamArray valores() As Object) As Object
        Return dbTABLAS.Comando(sql, ClsVariablesSesion.Instancia.getConn, Nothing, valores).ExecuteScalar()
    End Function

    ''' <summary>A new task category (the cache is read anew).</summary>
    Public Function NuevaCategoria(descripcion As String, Optional proceso As String = "", Optional padreId As Integer = 0) As tarea_categoria
        Dim c As New tarea_categoria With {.descripcion = descripcion, .proceso = proceso, .tarea_categoria_padre_id = padreId}
        c.Insert(ClsVariablesSesion.Instancia.getConn, Nothing)
        ClsEnumerados.Instancia.lst_TareaCategoria = Nothing
        Return c
    End Function

    Public Function NuevaTarea(responsableId As Integer, categoriaId As Integer, Optional estado As String = "INICIADA") As tarea
        Dim t As New tarea With {.descripcion = Unico("TAREA"), .estado = estado, .usuario_id_responsable = responsableId, .usuario_id_registro = responsableId,
            .tarea_categoria_id = categoriaId, .fecha_hora = Now, .fecha_hora_tarea = Now, .fecha_hora_fin = Now.AddDays(1), .observaciones = "primera nota"}
        t.Insert(ClsVariablesSesion.Instancia.getConn, Nothing)
        Return t
    End Function

    ''' <summary>Another user of the session's branch.</summary>
    Public Function OtroUsuario() As usuario
        Dim u As New usuario With {.usuario = Unico("USR")}
        u.Insert(ClsVariablesSesion.Instancia.getConn, Nothing)
        Escalar("INSERT INTO usuario_sucursal (usuario_id, sucursal_id) VALUES (@p0, @p1)", u.id, ClsVariablesSesion.Instancia.Sucursal.id)
        ClsEnumerados.Instancia.lst_Usuario = Nothing
        ClsVariablesSesion.Instancia.Sucursal = sucursal.FillList(ClsVariablesSesion.Instancia.getConn).Find(Function(s) s.id = ClsVariablesSesion.Instancia.Sucursal.id)
        Return u
    End Function

    ''' <summary>Sets a program parameter (adding it first when it is not there).</summary>
    Public Sub FijarParametro(nombre As String, valor As String)
        parametro.GetValor(nombre, valor, "")
        Escalar("UPDATE parametro SET valor = @p1 WHERE nombre = @p0", nombre, valor)
    End Sub

    ''' <summary>Runs the action on the next form of that type once it shows (a modal one included); stop the timer when it may not come.</summary>
    Public Function AlAbrir(Of F As Form)(accion As Action(Of F)) As Timer
        Dim t As New Timer With {.Interval = 50}
        AddHandler t.Tick, Sub()
                               Dim frm = Application.OpenForms.OfType(Of F).FirstOrDefault(Function(x) x.Visible)
                               If frm Is Nothing Then Return
                               t.Stop()
                               accion(frm)
                           End Sub
        t.Start()
        Return t
    End Function

    ''' <summary>Answers the next entity picker: searches the text and takes the first entity found.</summary>
    Public Sub ElegirEntidad(texto As String)
        AlAbrir(Of modEntidad.DlgEntidad)(Sub(dlg)
                                              dlg.txtBuscar.Text = texto
                                              dlg.btnBuscar.PerformClick()
                                              dlg.btnAceptar.PerformClick()
                                          End Sub)
    End Sub
End Module
