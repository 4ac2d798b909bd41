' Maintains a catalogue of communication states as a grid with a search bar and an edit panel,
' using soft deletion by a deactivation date. The Cls object holds the loaded list, the record
' being edited and the database transaction. btnBuscar_Click reloads and filters the list into a
' BindingSource that feeds the grid. Grid selection copies the chosen record into Cls and onto the
' text boxes. New, Modify, Deactivate and Reactivate each mark the record and then go through
' btnGuardar_Click, which persists it inside a transaction and refreshes the grid.
Imports System.ComponentModel
Imports modEntities
Imports modEstilos

Public Class FrmComunicacionEstado
#Region "Atributos"

    ''' <summary>
    ''' Shared by every handler: it supplies the list, the current record that CargarDatos reads and
    ''' btnGuardar_Click writes, and the transaction.
    ''' </summary>
    Private Cls As New ClsComunicacionEstado
    ''' <summary>
    ''' The grid is bound once to this source; searches only swap its DataSource, so the grid
    ''' binding survives every reload.
    ''' </summary>
    Private bgsComunicacion_estado As New BindingSource

#End Region

#Region "Eventos"

    Private Sub FrmComunicacion_estado_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ClsEstilo.AplicarEstilo(Me, ClsVariablesSesion.Instancia)
        btnBuscar.Image = My.Resources.Resources.buscar
        btnNuevo.Image = My.Resources.Resources.add
        btnModificar.Image = My.Resources.Resources.modif
        btnEliminar.Image = My.Resources.Resources.borrar
        btnGuardar.Image = My.Resources.Resources.disk
        btnCancelar.Image = My.Resources.Resources.cross
        ' The list is loaded before the grid is bound, so the grid's first selection already finds
        ' rows in the source.
        btnBuscar_Click(Nothing, Nothing)
        dgvComunicacion_estado.DataSource = bgsComunicacion_estado
        Habilitar(False)
    End Sub

    Private Sub btnBuscar_Click(sender As Object, e As EventArgs) Handles btnBuscar.Click
        ' The list is reloaded from the database on every search, so rows saved elsewhere show up
        ' too.
        Cls.CargarLstComunicacion_estado()
        If chkEliminados.Checked = True Then
            ' The name match ignores case and accepts any substring: typing "ab" finds "ABIERTO".
            ' This checkbox switches between deactivated rows and active rows.
            bgsComunicacion_estado.DataSource = (From C In Cls.lstComunicacion_estado
                                             Where C.nombre.ToLower.Contains(txtNombreBus.Text.ToLower) AndAlso C.vDadaDeBaja).ToList
            Habilitar(False, True)
        Else
            bgsComunicacion_estado.DataSource = (From C In Cls.lstComunicacion_estado
                                             Where C.nombre.ToLower.Contains(txtNombreBus.Text.ToLower) AndAlso C.vDadaDeBaja = False).ToList
            Habilitar(False, False)
        End If
        ' Forces the grid to redraw after the DataSource has been replaced.
        bgsComunicacion_estado.ResetBindings(False)
    End Sub

    Private Sub dgvComunicacion_estado_SelectionChanged(sender As Object, e As EventArgs) Handles dgvComunicacion_estado.SelectionChanged
        If dgvComunicacion_estado.CurrentRow IsNot Nothing Then
            Cls.Comunicacion_estado = dgvComunicacion_estado.CurrentRow.DataBoundItem
        Else
            Cls.Comunicacion_estado = Nothing
        End If
        CargarDatos()

        ' Deactivated rows are read-only; otherwise editing needs exactly one selected row.
        If chkEliminados.Checked Then
            btnModificar.Enabled = False
        Else
            btnModificar.Enabled = dgvComunicacion_estado.SelectedRows.Count = 1
        End If

    End Sub

    Private Sub btnNuevo_Click(sender As Object, e As EventArgs) Handles btnNuevo.Click
        Cls.Comunicacion_estado = Nothing
        Cls.Comunicacion_estado.EstadoFila = "N"c
        CargarDatos()
        Habilitar(True)
        txtNombre.Select()
    End Sub

    Private Sub btnModificar_Click(sender As Object, e As EventArgs) Handles btnModificar.Click
        If dgvComunicacion_estado.CurrentRow IsNot Nothing Then
            Dim estado As comunicacion_estado = dgvComunicacion_estado.CurrentRow.DataBoundItem

            ' Records preloaded by the system may be edited, but their name is locked.
            ' btnGuardar_Click re-enables the name box after a successful save.
            If estado.esPrecargadaSistema Then
                MessageBox.Show("Algunos campos de este estado no pueden ser modificados", "Atención", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                txtNombre.Enabled = False
                txtDescripcion.Select()
                Cls.Comunicacion_estado.EstadoFila = "U"c
                Habilitar(True)
            Else
                txtNombre.Select()
                Cls.Comunicacion_estado.EstadoFila = "U"c
                Habilitar(True)
            End If

        End If
    End Sub

    Private Sub btnEliminar_Click(sender As Object, e As EventArgs) Handles btnEliminar.Click
        If dgvComunicacion_estado.CurrentRow IsNot Nothing Then
            Dim estado As comunicacion_estado = dgvComunicacion_estado.CurrentRow.DataBoundItem

            ' The same button either reactivates or deactivates, depending on the selected row.
            ' Clearing baja back to its type's default value ends the deactivation.
            If estado.vDadaDeBaja Then
                Cls.Comunicacion_estado.EstadoFila = "U"c
                Cls.Comunicacion_estado.baja = dbCOLUMNS.getDefaultValue(Cls.Comunicacion_estado.baja.GetType)
                btnGuardar_Click(sender, Nothing)
                btnBuscar_Click(Nothing, Nothing)
            Else
                If estado.esPrecargadaSistema Then
                    MessageBox.Show("No se puede eliminar este estado", "Atención", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Else
                    If MessageBox.Show("¿Está seguro de que desea eliminar el dato?",
                                   "Atención",
                                   MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                        Cls.Comunicacion_estado.EstadoFila = "U"c
                        ' Soft delete: the row stays in the database, stamped with the current
                        ' time, and moves to the deactivated view.
                        Cls.Comunicacion_estado.baja = DateTime.Now
                        ' Passing btnEliminar as the sender lets the save go ahead whatever
                        ' ValidateChildren returns.
                        btnGuardar_Click(sender, Nothing)
                        btnBuscar_Click(Nothing, Nothing)

                    End If
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' esEliminar selects the deactivated view. With rows, every edit control is locked and the
    ''' delete button becomes "Reactivar". With no rows, the whole toolbar is disabled. Otherwise
    ''' valor swaps between browsing (grid and toolbar active) and editing (panel, Save and Cancel
    ''' active).
    ''' </summary>
    Private Sub Habilitar(valor As Boolean, Optional ByRef esEliminar As Boolean = False)
        If esEliminar Then
            If (dgvComunicacion_estado.Rows.Count > 0) Then
                gbxComunicacion_estado.Enabled = False
                btnNuevo.Enabled = False
                btnModificar.Enabled = False
                btnGuardar.Enabled = False
                btnCancelar.Enabled = False
                btnEliminar.Text = "Reactivar"
                btnEliminar.Image = My.Resources.Resources.tilde_negra
                tsComunicacion_estado.Enabled = True
            Else
                tsComunicacion_estado.Enabled = False
            End If
        Else
            tsComunicacion_estado.Enabled = True
            tsBuscar.Enabled = Not valor
            gbxComunicacion_estado.Enabled = valor
            dgvComunicacion_estado.Enabled = Not valor
            btnNuevo.Enabled = Not valor
            btnModificar.Enabled = Not valor
            btnEliminar.Enabled = Not valor
            btnGuardar.Enabled = valor
            btnCancelar.Enabled = valor
            btnEliminar.Text = "Dar de Baja"
            btnEliminar.Image = My.Resources.Resources.borrar
        End If

    End Sub

    Private Sub LimpiarDatos()
        txtNombre.Text = ""
        txtDescripcion.Text = ""
        chkCerrar.Checked = False
    End Sub

    Private Sub CargarDatos()
        With Cls.Comunicacion_estado
            txtNombre.Text = .nombre
            txtDescripcion.Text = .descripcion
            chkCerrar.Checked = .cerrar
        End With
    End Sub

    Private Sub btnGuardar_Click(sender As Object, e As EventArgs) Handles btnGuardar.Click
        ' Or does not short-circuit, so validation always runs, even when the deactivate button's
        ' sender lets the save through regardless of its result.
        If Me.ValidateChildren() Or sender Is btnEliminar Then
            With Cls.Comunicacion_estado
                ' Name and description are always stored in upper case.
                .nombre = txtNombre.Text.ToUpper
                .descripcion = txtDescripcion.Text.ToUpper
                .cerrar = chkCerrar.Checked
            End With

            Dim Ok As Boolean = False
            ' The persist call and the commit share one transaction. Any exception rolls it back
            ' and shows the message, and the grid is left unrefreshed.
            Cls.IniciarTrn()
            Try
                Cls.PersistirComunicacion_estado()
                Cls.gettrn.Commit()
                Ok = True
            Catch ex As Exception
                Cls.gettrn.Rollback()
                MessageBox.Show("Ha ocurrido un error." & vbCrLf & vbCrLf & ex.Message)
            End Try

            If (Ok) Then
                MessageBox.Show(My.Resources.Resources.EXITO_GUARDAR, "Éxito", MessageBoxButtons.OK, MessageBoxIcon.Information)
                ' After a save, cancelling resets the edit state, and the search then reloads the
                ' grid with the stored values.
                btnCancelar_Click(Nothing, Nothing)
                btnBuscar_Click(Nothing, Nothing)
                txtNombre.Enabled = True
            End If
        End If
    End Sub

    Private Sub btnCancelar_Click(sender As Object, e As EventArgs) Handles btnCancelar.Click
        Cls.Comunicacion_estado = Nothing
        ErrorProvider1.SetError(txtNombre, Nothing)

        ' Re-reads the grid's current row so the fields show the selected record again instead of
        ' the discarded edits.
        dgvComunicacion_estado_SelectionChanged(Nothing, Nothing)
        Habilitar(False)
        txtNombre.Enabled = True
    End Sub

    Private Sub txtNombre_Validating(sender As Object, e As CancelEventArgs) Handles txtNombre.Validating
        ' The name is required only while the edit panel is enabled, so saves from the browsing
        ' state are never blocked by this check.
        If gbxComunicacion_estado.Enabled AndAlso txtNombre.Text.Length = 0 Then
            ErrorProvider1.SetError(sender, "Campo obligatorio")
            e.Cancel = True
        Else
            ErrorProvider1.SetError(sender, Nothing)
        End If
    End Sub

    Private Sub btnHabilitarEstado_Click(sender As Object, e As EventArgs) Handles btnHabilitarEstado.Click
        Cls.Comunicacion_estado.EstadoFila = "U"c
        ' Context-menu counterpart of reactivation through btnEliminar_Click: it clears baja,
        ' saves and reloads.
        Cls.Comunicacion_estado.baja = dbCOLUMNS.getDefaultValue(Cls.Comunicacion_estado.baja.GetType)
        btnGuardar_Click(sender, Nothing)
        btnBuscar_Click(Nothing, Nothing)
    End Sub

    Private Sub cmsBajas_Opening(sender As Object, e As CancelEventArgs) Handles cmsBajas.Opening
        ' The reactivate item starts hidden. It appears only when the row under the cursor is
        ' deactivated, and the menu is cancelled when there is no current row.
        btnHabilitarEstado.Enabled = False
        btnHabilitarEstado.Visible = False
        If dgvComunicacion_estado.CurrentRow Is Nothing Then
            e.Cancel = True
        Else
            Dim estado As comunicacion_estado = dgvComunicacion_estado.CurrentRow.DataBoundItem
            If estado.vDadaDeBaja Then
                btnHabilitarEstado.Enabled = True
                btnHabilitarEstado.Visible = True
            End If
        End If
    End Sub

    Private Sub chkEliminados_CheckedChanged(sender As Object, e As EventArgs) Handles chkEliminados.CheckedChanged
        ' Switching between active and deactivated rows reruns the search with the same name
        ' filter.
        btnBuscar_Click(Nothing, Nothing)
    End Sub

#End Region

End Class
