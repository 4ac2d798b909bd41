Imports modEntities
Imports modComunicacion
Imports Xunit

Public Class TareaCategoriaTest
    ''' <summary>
    ''' xUnit builds a new instance of the class for each test, so Iniciar runs once before every
    ''' Fact here.
    ''' </summary>
    Public Sub New()
        Iniciar()
    End Sub

    ''' <summary>
    ''' Only the direct children of the given collection are searched, by exact Text. The result is
    ''' Nothing when no node matches, so a later use of .Tag or .Nodes on it throws and fails the
    ''' test.
    ''' </summary>
    Private Function Nodo(nodos As TreeNodeCollection, texto As String) As TreeNode
        Return nodos.Cast(Of TreeNode).FirstOrDefault(Function(n) n.Text = texto)
    End Function

    Private Function Existe(descripcion As String) As Boolean
        ' CInt turns the COUNT(*) value into a number, and any positive count means at least one
        ' row has that exact description.
        Return CInt(Escalar("SELECT COUNT(*) FROM tarea_categoria WHERE descripcion = @p0", descripcion)) > 0
    End Function

    <Fact>
    Public Sub AgregarModificarYBorrar()
        Dim padre = Unico("CAT"), hija = Unico("SUB"), hija2 = Unico("SUB")
        Using frm As New FrmTareaCategoria
            frm.Show()
            frm.TSBAgregar.PerformClick()
            frm.txtCategoria.Text = padre
            frm.cbxPadre.Text = ""
            frm.cbxProceso.Text = "LLAMADO"
            frm.TSBGuardar.PerformClick()
            Dim nPadre = Nodo(frm.trvTareaCat.Nodes, padre)
            ' The Tag of each tree node holds its tarea_categoria, so the saved proceso is read
            ' back from the node itself.
            Assert.Equal("LLAMADO", CType(nPadre.Tag, tarea_categoria).proceso)

            frm.trvTareaCat.SelectedNode = nPadre
            frm.TSBAgregar.PerformClick()
            frm.txtCategoria.Text = hija
            ' The parent is picked by id through SelectedValue, not by typing its text as was done
            ' for the root.
            frm.cbxPadre.SelectedValue = CType(nPadre.Tag, tarea_categoria).id
            frm.TSBGuardar.PerformClick()
            ' The nodes are searched again after each save, so each assertion uses the tree as it
            ' stands after that save.
            nPadre = Nodo(frm.trvTareaCat.Nodes, padre)
            Dim nHija = Nodo(nPadre.Nodes, hija)

            frm.trvTareaCat.SelectedNode = nHija
            frm.TSBModificar.PerformClick()
            frm.txtCategoria.Text = hija2
            frm.TSBGuardar.PerformClick()
            nPadre = Nodo(frm.trvTareaCat.Nodes, padre)
            nHija = Nodo(nPadre.Nodes, hija2)
            Assert.NotNull(nHija)
            ' No row keeps the old description, so Modificar changed the existing category and did
            ' not add a second one.
            Assert.False(Existe(hija))

            frm.trvTareaCat.SelectedNode = nPadre
            Responder(DialogResult.OK)
            frm.TSBBorrar.PerformClick()
            ' The parent still has a child, and after answering OK to the delete its row is still
            ' there.
            Assert.True(Existe(padre))

            frm.trvTareaCat.SelectedNode = Nodo(Nodo(frm.trvTareaCat.Nodes, padre).Nodes, hija2)
            Responder(DialogResult.Yes)
            frm.TSBBorrar.PerformClick()
            Assert.False(Existe(hija2))
            ' Answering Yes removes the child both from the table and from under the parent node.
            Assert.Empty(Nodo(frm.trvTareaCat.Nodes, padre).Nodes)
        End Using
    End Sub

    <Fact>
    Public Sub ArbolIndentadoYListaDePadres()
        Dim raiz = NuevaCategoria(Unico("RAIZ"))
        Dim hija = NuevaCategoria(Unico("HIJA"), "", raiz.id)
        Dim nieta = NuevaCategoria(Unico("NIETA"), "", hija.id)
        Dim hermana = NuevaCategoria(Unico("HERMANA"), "", raiz.id)
        Dim cls As New ClsTarea

        Dim arbol = cls.getArbolTareaCategorias(0, "")
        Dim i = arbol.FindIndex(Function(c) c.id = raiz.id)
        Assert.Equal({raiz.id, hija.id, nieta.id, hermana.id}, arbol.Skip(i).Take(4).Select(Function(c) c.id))
        Assert.Equal(raiz.descripcion, arbol(i).descripcionModif)
        Assert.Equal("-- " & vbTab & nieta.descripcion, arbol(i + 2).descripcionModif)

        Assert.Contains(cls.CargarListaPadres(), Function(c) c.id = raiz.id)
        Assert.DoesNotContain(cls.CargarListaPadres(), Function(c) c.id = hija.id)
        Dim padres = cls.CargarListaPadres(ClsEnumerados.Instancia.lst_TareaCategoria.Find(Function(c) c.id = hija.id))
        Assert.Equal({raiz.id, hija.id, hermana.id}, padres.Select(Function(c) c.id).OrderBy(Function(x) x))
        Assert.False(cls.VerificarCategorias(raiz))
        Assert.True(cls.VerificarCategorias(nieta))
    End Sub
End Class
