Imports modEntities
Imports Xunit

''' <summary>The row mapper that every entity stands on.</summary>
Public Class MapeoTest
    Public Sub New()
        Iniciar()
    End Sub

    ''' <summary>
    ''' Reads the whole table through FillList and picks the row by id, so it returns Nothing once
    ''' the row is deleted or rolled back, which is how the delete and rollback checks tell the row
    ''' is gone.
    ''' </summary>
    Private Function Leer(id As Integer) As comunicacion_estado
        Return comunicacion_estado.FillList(ClsVariablesSesion.Instancia.getConn).SingleOrDefault(Function(c) c.id = id)
    End Function

    <Fact>
    Public Sub InsertaActualizaYBorra()
        Dim conn = ClsVariablesSesion.Instancia.getConn
        Dim e As New comunicacion_estado With {.nombre = Unico("MAPEO"), .cerrar = True}
        ' precargada_sistema has no property of its own and is passed through setAdicional; the
        ' read-back through esPrecargadaSistema shows that it reaches the stored row.
        e.setAdicional("precargada_sistema", 1)
        Dim id = e.Insert(conn, Nothing)
        Assert.True(id > 0)
        Assert.Equal(id, e.id)
        Dim leido = Leer(id)
        Assert.Equal(e.nombre, leido.nombre)
        Assert.True(leido.cerrar)
        Assert.True(leido.esPrecargadaSistema)
        Assert.False(leido.vDadaDeBaja)

        leido.descripcion = "OTRA"
        ' Any date in baja makes vDadaDeBaja read the row as inactive once it is stored.
        leido.baja = Date.Now
        leido.Update(conn, Nothing)
        Assert.Equal("OTRA", Leer(id).descripcion)
        Assert.True(Leer(id).vDadaDeBaja)

        leido.Delete(conn, Nothing)
        Assert.Null(Leer(id))
    End Sub

    <Fact>
    Public Sub BajaVuelveAlValorPorDefectoYReactiva()
        Dim conn = ClsVariablesSesion.Instancia.getConn
        Dim e As New comunicacion_estado With {.nombre = Unico("BAJA"), .baja = Date.Now}
        e.Insert(conn, Nothing)
        Assert.True(Leer(e.id).vDadaDeBaja)
        ' Putting baja back to its type's default value is what makes vDadaDeBaja read the row as
        ' active again.
        e.baja = dbCOLUMNS.getDefaultValue(e.baja.GetType)
        e.Update(conn, Nothing)
        Assert.False(Leer(e.id).vDadaDeBaja)
    End Sub

    <Fact>
    Public Sub RollbackDeshaceLoEscritoEnLaTransaccion()
        Dim cls As New ClsMain
        cls.IniciarTrn()
        Dim e As New comunicacion_estado With {.nombre = Unico("TRN")}
        e.Insert(cls.getConn, cls.gettrn)
        Assert.NotNull(Leer(e.id))
        ' The read before the rollback already sees the uncommitted row; after the rollback Leer
        ' finds nothing.
        cls.gettrn.Rollback()
        Assert.Null(Leer(e.id))
    End Sub
End Class
