Imports modEntities
Imports modComunicacion
Imports Xunit

Public Class MotivoTest
    Public Sub New()
        Iniciar()
    End Sub

    ''' <summary>
    ''' Depth-first search in which each node's Tag is cast to motivo and a node is tested before
    ''' its children, so the first match in that order wins; returns Nothing when no node on any
    ''' level matches.
    ''' </summary>
    Private Function Nodo(nodos As TreeNodeCollection, cond As Func(Of motivo, Boolean)) As TreeNode
        For Each n As TreeNode In nodos
            If cond(CType(n.Tag, motivo)) Then Return n
            Dim hijo = Nodo(n.Nodes, cond)
            If hijo IsNot Nothing Then Return hijo
        Next
        Return Nothing
    End Function

    ''' <summary>
    ''' The node is found and selected in one step, and the checks that follow read the form's
    ''' fields for it; the result is Nothing when no motivo matches.
    ''' </summary>
    Private Function Elegir(frm As FrmMotivo, cond As Func(Of motivo, Boolean)) As TreeNode
        frm.tvMotivo.SelectedNode = Nodo(frm.tvMotivo.Nodes, cond)
        Return frm.tvMotivo.SelectedNode
    End Function

    <Fact>
    Public Sub AgregarModificarBajaYReactivar()
        Dim nombre = Unico("MOTIVO")
        Using frm As New FrmMotivo(ClsVariablesSesion.Instancia)
            frm.Show()
            Assert.Equal(150, frm.txtDialogo.MaxLength)
            ' With nothing selected, Agregar followed by Cancelar must bring the toolbar back to
            ' its idle state, with Agregar enabled again.
            frm.tvMotivo.SelectedNode = Nothing
            frm.TSBAgregar.PerformClick()
            frm.TSBCancelar.PerformClick()
            Assert.True(frm.TSBAgregar.Enabled)
            ' Motivo 2 is selected before Agregar, and the new motivo is stored as its child, as
            ' the check on the new node's Parent later confirms; cbxGrupo is visible with this
            ' parent selected.
            Elegir(frm, Function(m) m.id = 2)
            Assert.True(frm.cbxGrupo.Visible)
            frm.TSBAgregar.PerformClick()
            frm.txtDescripcion.Text = nombre
            frm.cbxPertenece.SelectedItem = "PROVEEDOR"
            frm.cbxCategoria.SelectedValue = 1
            frm.txtDialogo.Text = "Buenos días"
            frm.nudOrden.Value = 3
            frm.cbxGrupo.SelectedValue = frm.cbxGrupo.Items.Cast(Of datoCadena).Single(Function(g) g.valor = "VENTAS").id
            frm.chkEmerge.Checked = True
            ' The answer is set before the click because saving shows a message box.
            Responder(DialogResult.OK)
            frm.TSBGuardar.PerformClick()

            Dim nuevo = Nodo(frm.tvMotivo.Nodes, Function(m) m.descripcion = nombre)
            Assert.Equal(2, CType(nuevo.Parent.Tag, motivo).id)
            Dim guardado = motivo.FillList(ClsVariablesSesion.Instancia.getConn).Single(Function(m) m.descripcion = nombre)
            ' descripcion_dialogo holds the text of txtDialogo, which MaxLength caps at 150
            ' characters.
            Assert.Equal({"PROVEEDOR", "Buenos días", "VENTAS"}, {guardado.pertenece, guardado.descripcion_dialogo, guardado.grupo})
            Assert.Equal({1, 3}, {guardado.comunicacion_cat_id, guardado.orden})
            Assert.True(guardado.emergeDialodo)

            ' Selecting the saved node again must show VENTAS in the group combo, so the group is
            ' read back along with the rest of the motivo.
            Elegir(frm, Function(m) m.descripcion = nombre)
            Assert.Equal("VENTAS", CType(frm.cbxGrupo.SelectedItem.DataBoundItem, datoCadena).valor)
            frm.TSBModificar.PerformClick()
            frm.txtDescripcion.Text = nombre & " B"
            frm.chkEmerge.Checked = False
            Responder(DialogResult.OK)
            frm.TSBGuardar.PerformClick()
            Assert.False(CType(Elegir(frm, Function(m) m.descripcion = nombre & " B").Tag, motivo).emergeDialodo)

            ' Borrar shows two message boxes here, a question answered Yes and then a notice
            ' answered OK, so both answers are set, in that order, before the click.
            Responder(DialogResult.Yes)
            Responder(DialogResult.OK)
            frm.TSBBorrar.PerformClick()
            Assert.Null(Nodo(frm.tvMotivo.Nodes, Function(m) m.descripcion = nombre & " B"))
            ' A deactivated motivo leaves the tree until chkEliminados is checked; then the same
            ' node comes back with vDadaDeBaja set.
            frm.chkEliminados.Checked = True
            Assert.True(CType(Elegir(frm, Function(m) m.descripcion = nombre & " B").Tag, motivo).vDadaDeBaja)
            ' Borrar on a motivo that is already inactive reactivates it, and once chkEliminados
            ' is unchecked it is back under parent 2.
            Responder(DialogResult.OK)
            frm.TSBBorrar.PerformClick()
            frm.chkEliminados.Checked = False
            Assert.Equal(2, CType(Nodo(frm.tvMotivo.Nodes, Function(m) m.descripcion = nombre & " B").Parent.Tag, motivo).id)
        End Using
    End Sub

    <Fact>
    Public Sub PadreConHijosYPrecargadoNoSeDanDeBaja()
        Using frm As New FrmMotivo(ClsVariablesSesion.Instancia)
            frm.Show()
            ' Motivo 2 has children, so Borrar only ends in a message and the node stays in the
            ' active tree.
            Elegir(frm, Function(m) m.id = 2)
            Responder(DialogResult.OK)
            frm.TSBBorrar.PerformClick()
            Assert.NotNull(Nodo(frm.tvMotivo.Nodes, Function(m) m.id = 2))

            ' Motivo 1 is preloaded: Borrar is refused, Modificar opens with the description
            ' locked, and Guardar leaves both its text and its active state as they were.
            Elegir(frm, Function(m) m.id = 1)
            Responder(DialogResult.OK)
            frm.TSBBorrar.PerformClick()
            Responder(DialogResult.OK)
            frm.TSBModificar.PerformClick()
            Assert.False(frm.txtDescripcion.Enabled)
            Responder(DialogResult.OK)
            frm.TSBGuardar.PerformClick()
            Dim m1 = motivo.FillList(ClsVariablesSesion.Instancia.getConn).Single(Function(m) m.id = 1)
            Assert.Equal("TAREA INICIADA", m1.descripcion)
            Assert.False(m1.vDadaDeBaja)
        End Using
    End Sub

    <Fact>
    Public Sub SoloLosHijosActivosImpidenLaBaja()
        Dim conn = ClsVariablesSesion.Instancia.getConn
        ' A new parent and child are created so that the check depends on these two rows alone.
        Dim padre As New motivo With {.descripcion = Unico("PADRE")}
        padre.Insert(conn, Nothing)
        Dim hijo As New motivo With {.descripcion = Unico("HIJO"), .motivo_padre_id = padre.id}
        hijo.Insert(conn, Nothing)
        Dim cls As New ClsComunicacion
        ' While the child is active, VerificarMotivos returns False for the parent, which is the
        ' case where it may not be deactivated.
        Assert.False(cls.VerificarMotivos(padre))
        ' getArbolMotivos lists the motivos in pre-order and prefixes a child's descripcionModif
        ' with "-- " and a tab; SkipWhile finds the parent, and Take(2) reaches its only child
        ' right after it.
        Assert.Equal({padre.descripcion, "-- " & vbTab & hijo.descripcion},
                     cls.getArbolMotivos(padre.motivo_padre_id, "", "").SkipWhile(Function(m) m.id <> padre.id).Take(2).Select(Function(m) m.descripcionModif))

        hijo.baja = Date.Now
        hijo.Update(conn, Nothing)
        cls = New ClsComunicacion
        ' Once the only child is inactive, the parent passes the check.
        Assert.True(cls.VerificarMotivos(padre))
        ' Shown alone, the inactive child is a root of the inactive tree.
        Dim tv As New TreeView
        cls.ArmarArbolMotivos(tv, True)
        Assert.Contains(tv.Nodes.Cast(Of TreeNode), Function(n) CType(n.Tag, motivo).id = hijo.id)
    End Sub
End Class
