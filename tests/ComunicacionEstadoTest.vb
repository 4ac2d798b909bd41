Imports modEntities
Imports modComunicacion
Imports Xunit

''' <summary>
''' Each test drives FrmComunicacionEstado through its buttons and checks the rows the grid is bound
''' to, so the assertions see what the user would see.
''' </summary>
Public Class ComunicacionEstadoTest
    Public Sub New()
        Iniciar()
    End Sub

    ''' <summary>
    ''' Casts every grid row's DataBoundItem back to comunicacion_estado, so the list reflects
    ''' whatever set the form bound last, after its search text and the chkEliminados filter.
    ''' </summary>
    Private Function Filas(frm As FrmComunicacionEstado) As List(Of comunicacion_estado)
        Return frm.dgvComunicacion_estado.Rows.Cast(Of DataGridViewRow).Select(Function(r) CType(r.DataBoundItem, comunicacion_estado)).ToList
    End Function

    <Fact>
    Public Sub NuevoModificarBajaYReactivar()
        Dim nombre = Unico("ESTADO")
        Using frm As New FrmComunicacionEstado
            frm.Show()
            frm.btnNuevo.PerformClick()
            ' The name is typed in lower case but found in upper case on the next lines, and "de
            ' prueba" comes back as "DE PRUEBA", so saving upper-cases both fields.
            frm.txtNombre.Text = nombre.ToLower
            frm.txtDescripcion.Text = "de prueba"
            ' The answer is queued before the click that opens the message, so the save's success
            ' message is closed without blocking the test.
            Responder(DialogResult.OK)
            frm.btnGuardar.PerformClick()
            Dim fila = Filas(frm).Single(Function(c) c.nombre = nombre)
            Assert.Equal("DE PRUEBA", fila.descripcion)

            ' The search box takes typing: it is as wide as the designer made it.
            Assert.Equal(300, frm.txtNombreBus.TextBox.Width)
            ' A lower-case search still finds the upper-case row, so the search does not depend on
            ' the case of what is typed.
            frm.txtNombreBus.Text = nombre.ToLower
            frm.btnBuscar.PerformClick()
            Assert.Equal(nombre, Filas(frm).Single.nombre)
            frm.btnModificar.PerformClick()
            frm.txtDescripcion.Text = "cambiada"
            Responder(DialogResult.OK)
            frm.btnGuardar.PerformClick()
            Assert.Equal("CAMBIADA", Filas(frm).Single.descripcion)

            ' Eliminar asks for confirmation (Yes) and then reports (OK); afterwards the row
            ' leaves the default list, which hides rows that are dados de baja.
            Responder(DialogResult.Yes)
            Responder(DialogResult.OK)
            frm.btnEliminar.PerformClick()
            Assert.Empty(Filas(frm))
            frm.chkEliminados.Checked = True
            Assert.True(Filas(frm).Single.vDadaDeBaja)
            ' Pressing Eliminar on a row already de baja, with only an OK queued, reactivates it,
            ' so the same button toggles the state.
            Responder(DialogResult.OK)
            frm.btnEliminar.PerformClick()
            frm.chkEliminados.Checked = False
            Assert.False(Filas(frm).Single.vDadaDeBaja)
        End Using
    End Sub

    <Fact>
    Public Sub PrecargadoNoSeEliminaYNombreVacioSeRechaza()
        Using frm As New FrmComunicacionEstado
            frm.Show()
            frm.txtNombreBus.Text = "INICIADA"
            frm.btnBuscar.PerformClick()
            ' For the preloaded INICIADA row only an OK is queued, and the check below reads the
            ' table directly to show vDadaDeBaja stays False.
            Responder(DialogResult.OK)
            frm.btnEliminar.PerformClick()
            Assert.False(comunicacion_estado.FillList(ClsVariablesSesion.Instancia.getConn).Single(Function(c) c.nombre = "INICIADA").vDadaDeBaja)

            frm.btnNuevo.PerformClick()
            frm.txtNombre.Text = ""
            ' With an empty name no dialog is answered; the ErrorProvider carries the message and
            ' btnGuardar stays enabled, so the form stays in editing mode.
            frm.btnGuardar.PerformClick()
            Assert.Equal("Campo obligatorio", frm.ErrorProvider1.GetError(frm.txtNombre))
            Assert.True(frm.btnGuardar.Enabled)
        End Using
    End Sub
End Class
