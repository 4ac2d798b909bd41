Imports System.Reflection
Imports modEntities
Imports modComunicacion
Imports Telerik.WinControls.UI
Imports Xunit

Public Class ComunicacionCategoriaTest
    Public Sub New()
        Iniciar()
    End Sub

    ''' <summary>
    ''' Returns the bound objects in row order, so FindIndex on the result gives a grid row index.
    ''' </summary>
    Private Function Filas(dgv As DataGridView) As List(Of Object)
        Return dgv.Rows.Cast(Of DataGridViewRow).Select(Function(r) r.DataBoundItem).ToList
    End Function

    ''' <summary>
    ''' Resets the cached category roles before reading, so the comparison sees what the form saved;
    ''' the ids are sorted.
    ''' </summary>
    Private Function RolesGuardados(catId As Integer) As List(Of Integer)
        ClsEnumerados.Instancia.lstComunicacionCategoriaRol = Nothing
        Return ClsEnumerados.Instancia.lstComunicacionCategoriaRol.Where(Function(r) r.comunicacion_cat_id = catId).Select(Function(r) r.rol_id).OrderBy(Function(i) i).ToList
    End Function

    <Fact>
    Public Sub NuevaConRolesEditarBajaYReactivar()
        ' The name is typed in lower case, but the saved descripcion must equal nombre, which is
        ' upper case since Unico upper-cases its suffix.
        Dim nombre = Unico("CATEGORIA")
        Using frm As New FrmComunicacionCategoria(ClsVariablesSesion.Instancia)
            frm.Show()
            Dim cbxRol = CType(Privado(frm, "cbxRol"), RadDropDownList)
            frm.txtNombreBus.Text = nombre.ToLower
            frm.btnNuevo.PerformClick()
            frm.txtCategoria.Text = nombre.ToLower
            frm.cbxPertenece.SelectedItem = "PROVEEDOR"
            ' Role 2 is added with the button and role 3 with Enter through OnKeyPress; both then
            ' appear as TELEMARKETING and VENDEDOR in the roles grid.
            cbxRol.SelectedValue = 2
            frm.btnRolAgregar.PerformClick()
            cbxRol.SelectedValue = 3
            Disparar(cbxRol, "OnKeyPress", New KeyPressEventArgs(ControlChars.Cr))
            Assert.Equal({"TELEMARKETING", "VENDEDOR"}, Filas(frm.dgvRoles).Select(Function(r) CType(r, comunicacion_cat_rol).vRol))
            ' Roles already on the category are not offered again.
            Assert.DoesNotContain(CType(cbxRol.DataSource, List(Of rol)), Function(r) r.id = 2 OrElse r.id = 3)
            Responder(DialogResult.OK)
            frm.btnGuardar.PerformClick()
            Dim cat = CType(Filas(frm.dgvComCat).Single, comunicacion_cat)
            Assert.Equal(nombre, cat.descripcion)
            Assert.Equal("PROVEEDOR", cat.pertenece)
            Assert.Equal({2, 3}, RolesGuardados(cat.id))

            ' In edit mode, the remove column on role 2's row puts role 2 back in the combo's
            ' list; after saving, only role 3 remains.
            frm.btnEditar.PerformClick()
            Dim fila = Filas(frm.dgvRoles).FindIndex(Function(r) CType(r, comunicacion_cat_rol).rol_id = 2)
            Disparar(frm.dgvRoles, "OnCellContentClick", New DataGridViewCellEventArgs(frm.colRolQuitar.Index, fila))
            Assert.Contains(CType(cbxRol.DataSource, List(Of rol)), Function(r) r.id = 2)
            frm.cbxPertenece.SelectedItem = "CLIENTE"
            Responder(DialogResult.OK)
            frm.btnGuardar.PerformClick()
            Assert.Equal("CLIENTE", CType(Filas(frm.dgvComCat).Single, comunicacion_cat).pertenece)
            Assert.Equal({3}, RolesGuardados(cat.id))

            ' Deleting asks Yes and then shows an OK message. The category leaves the list and
            ' reappears, marked as dropped, only with chkEliminados; a second Eliminar with one OK
            ' reactivates it.
            Responder(DialogResult.Yes)
            Responder(DialogResult.OK)
            frm.btnEliminar.PerformClick()
            Assert.Empty(Filas(frm.dgvComCat))
            frm.chkEliminados.Checked = True
            Assert.True(CType(Filas(frm.dgvComCat).Single, comunicacion_cat).vDadaDeBaja)
            Responder(DialogResult.OK)
            frm.btnEliminar.PerformClick()
            frm.chkEliminados.Checked = False
            Assert.False(CType(Filas(frm.dgvComCat).Single, comunicacion_cat).vDadaDeBaja)
        End Using
    End Sub

    <Fact>
    Public Sub TeclasPrecargadaYNombreVacio()
        Using frm As New FrmComunicacionCategoria(ClsVariablesSesion.Instancia)
            frm.Show()
            frm.txtNombreBus.Text = "LLAMADO"
            frm.btnBuscar.PerformClick()
            ' Category id 1 is made current in its third cell, and tecla raises OnKeyDown with
            ' Control plus the given key.
            frm.dgvComCat.CurrentCell = frm.dgvComCat.Rows(Filas(frm.dgvComCat).FindIndex(Function(c) CType(c, comunicacion_cat).id = 1)).Cells(2)
            Dim tecla = Sub(k As Keys) Disparar(frm.dgvComCat, "OnKeyDown", New KeyEventArgs(Keys.Control Or k))

            ' Ctrl+E on a preloaded category refuses; Ctrl+M locks its name and area.
            Responder(DialogResult.OK)
            ' Ctrl+E on this category is refused, and the database row stays active.
            tecla(Keys.E)
            Assert.False(comunicacion_cat.FillList(ClsVariablesSesion.Instancia.getConn).Single(Function(c) c.id = 1).vDadaDeBaja)
            Responder(DialogResult.OK)
            ' Ctrl+M enters edit mode ("U") with name and area locked; Cancelar then leaves it.
            tecla(Keys.M)
            Assert.False(frm.txtCategoria.Enabled)
            Assert.False(frm.cbxPertenece.Enabled)
            Assert.Equal("U"c, frm.cls.Comunicacion_categoria.EstadoFila)
            frm.btnCancelar.PerformClick()

            ' Ctrl+G and Ctrl+C with nothing being edited only explain; Ctrl+N starts a new one.
            Responder(DialogResult.OK)
            ' No answer is queued for Ctrl+N, which is expected to start a new category directly
            ' with its name box enabled.
            tecla(Keys.G)
            Assert.False(frm.btnGuardar.Enabled)
            tecla(Keys.N)
            Assert.True(frm.txtCategoria.Enabled)
            Assert.Equal("N"c, frm.cls.Comunicacion_categoria.EstadoFila)
            ' An empty name sets the error message on txtCategoria and keeps Guardar enabled, so
            ' the user can retry.
            frm.txtCategoria.Text = ""
            frm.btnGuardar.PerformClick()
            Assert.Equal("por favor ingrese la categoria", frm.ErrorProvider1.GetError(frm.txtCategoria))
            Assert.True(frm.btnGuardar.Enabled)
        End Using
    End Sub
End Class
