' Maintains communication categories and the roles linked to each one. The grid is bound through a
' BindingSource to a list that cls reloads and that is filtered by the search text and the
' show-deleted checkbox. The selected row becomes cls.Comunicacion_categoria, which the edit
' controls and the roles grid display. New, edit, removal and reactivation set the record's
' EstadoFila ("N" or "U") and, for removal, the baja date, then go through btnGuardar_Click, which
' persists inside a transaction and, on success, leaves edit mode and reloads. Habilitar switches
' between browse, edit and reactivation layouts, driven by esEliminar.
Imports modEntidad
Imports modRecursos
Imports modFunciones
Imports modEstilos
Imports modEntities
Imports Telerik

Public Class FrmComunicacionCategoria

    ''' <summary>
    ''' Holds the current category (Comunicacion_categoria), the loaded list and the transaction;
    ''' every handler reads or writes its record.
    ''' </summary>
    Friend cls As New ClsComunicacionCategoria
    Private categoriasbinding As New BindingSource
    ''' <summary>
    ''' True while the show-deleted checkbox is ticked; Habilitar then shows the reactivation
    ''' layout.
    ''' </summary>
    Dim esEliminar As Boolean

    Public Sub New()

        InitializeComponent()
    End Sub

    Public Sub New(ClsVar As ClsVariablesSesion)
        InitializeComponent()
        ' Stores the caller's session in the shared instance that the Load handler passes to
        ' ClsEstilo.
        ClsVariablesSesion.Instancia = ClsVar
    End Sub

    ' este procedimiento aplica el estilo a las ventanas
    Private Sub FrmComunicacionCategoria_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ClsEstilo.AplicarEstilo(Me, ClsVariablesSesion.Instancia)
        Inicializar()
        MostrarRoles()
    End Sub

    Private Sub Inicializar()
        btnBuscar.Image = My.Resources.Resources.buscar
        btnNuevo.Image = My.Resources.Resources.add
        btnEditar.Image = My.Resources.Resources.modif
        btnEliminar.Image = My.Resources.Resources.borrar
        btnGuardar.Image = My.Resources.Resources.disk
        btnCancelar.Image = My.Resources.Resources.cross
        btnRolAgregar.Image = My.Resources.Resources.add
        ' Fills the binding source before the grid is attached to it, so the grid binds to an
        ' already loaded list.
        Call btnBuscar_Click(Nothing, Nothing)
        dgvComCat.DataSource = categoriasbinding
        cbxPertenece.DataSource = ClsEnumerados.Instancia.lst_Comunicacion_Pertenece
        Call Habilitar(False)
        With cbxRol
            .ValueMember = "id"
            .DisplayMember = "nombre"
        End With
    End Sub

    Private Sub btnNuevo_Click(sender As Object, e As EventArgs) Handles btnNuevo.Click
        cls.Comunicacion_categoria = Nothing
        cls.Comunicacion_categoria.EstadoFila = "N"c

        Call CargarDatos()
        Call Habilitar(True)
    End Sub

    Private Sub btnEditar_Click(sender As Object, e As EventArgs) Handles btnEditar.Click

        If dgvComCat.CurrentRow Is Nothing OrElse dgvComCat.CurrentRow.Index <= -1 Then Exit Sub

        ' For preloaded categories only the description and pertenece controls are locked; the
        ' roles grid stays editable.
        If CType(dgvComCat.CurrentRow.DataBoundItem, comunicacion_cat).esPrecargadaSistema Then
            MessageBox.Show("Algunos campos de esta categoría no pueden ser modificados", "Atención", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            txtCategoria.Enabled = False
            cbxPertenece.Enabled = False
        End If

        cls.Comunicacion_categoria.EstadoFila = "U"c
        Call Habilitar(True)

    End Sub

    Private Sub btnGuardar_Click(sender As Object, e As EventArgs) Handles btnGuardar.Click

        ' Keeps the lock that btnEditar_Click puts on preloaded categories, also when the save
        ' fails; other categories' fields are enabled, so they are validated. Cancel, which a
        ' successful save runs, undoes the lock for the next record.
        txtCategoria.Enabled = Not cls.Comunicacion_categoria.esPrecargadaSistema
        cbxPertenece.Enabled = Not cls.Comunicacion_categoria.esPrecargadaSistema

        ' And evaluates both sides, so ValidateChildren always runs. Only when called from the
        ' removal button does the save go ahead despite failed validation. Ctrl+E passes Nothing
        ' as sender, so its save is still validated.
        If (Not Me.ValidateChildren) And sender IsNot btnEliminar Then Exit Sub
        With cls.Comunicacion_categoria

            ' Description and pertenece are stored in upper case.
            .descripcion = txtCategoria.Text.ToUpper
            .pertenece = cbxPertenece.Text.ToUpper

            Dim registro_con_exito As Boolean = False

            ' Persist and commit share one transaction; any exception rolls it back and leaves
            ' registro_con_exito False, so the form stays in edit mode with the user's input.
            Call cls.IniciarTrn()
            Try
                cls.PersistirComunicacion_categoria(True)
                cls.gettrn.Commit()
                registro_con_exito = True
            Catch ex As Exception
                cls.gettrn.Rollback()
                MessageBox.Show("Ha ocurrido un error." & vbNewLine & vbNewLine & ex.Message)
            End Try

            If registro_con_exito Then
                MessageBox.Show(My.Resources.Resources.EXITO_GUARDAR, "Éxito", MessageBoxButtons.OK, MessageBoxIcon.Information)
                ' Cancel reloads the current row and returns to browse mode; Buscar then refreshes
                ' the list from storage.
                Call btnCancelar_Click(Nothing, Nothing)
                Call btnBuscar_Click(Nothing, Nothing)
            End If

        End With
    End Sub

    Private Sub MostrarRoles()
        ' The grid hides links flagged "D" and sorts by role name.
        dgvRoles.DataSource = cls.Comunicacion_categoria.lstComunicacionCategoriaRol.
            Where(Function(lcr) lcr.EstadoFila <> "D"c).OrderBy(Function(lcr) lcr.Rol.nombre).ToList

        ' The combo offers only roles without an active link, so a role removed with "D" can be
        ' picked again. Example: roles A, B, C; the category has A active and B flagged "D"; the
        ' grid shows A and the combo offers B and C.
        cbxRol.DataSource = ClsEnumerados.Instancia.Roles.Where(Function(r) Not cls.Comunicacion_categoria.lstComunicacionCategoriaRol.Exists(Function(x) x.rol_id = r.id AndAlso x.EstadoFila <> "D"c)).OrderBy(Function(r) r.nombre).ToList
        With cbxRol
            .AutoCompleteMode = AutoCompleteMode.Suggest
            .DropDownListElement.AutoCompleteSuggest = New CustomAutoCompleteSuggestHelper(cbxRol.DropDownListElement)
            .DropDownListElement.AutoCompleteSuggest.SuggestMode = Telerik.WinControls.UI.SuggestMode.Contains 'custom Starts With
        End With
        Call FuncUtiles.cbxAjustaAnchoLista(cbxRol)
    End Sub

    ''' <summary>
    ''' Keeps cls's current record in step with the grid; editing is allowed only with exactly one
    ''' selected row and never in the deleted view.
    ''' </summary>
    Private Sub dgvComCat_SelectionChanged(sender As Object, e As EventArgs) Handles dgvComCat.SelectionChanged
        If Not dgvComCat.CurrentRow Is Nothing Then
            cls.Comunicacion_categoria = CType(dgvComCat.CurrentRow.DataBoundItem, comunicacion_cat)
        Else
            cls.Comunicacion_categoria = Nothing
        End If

        Call CargarDatos()
        If chkEliminados.Checked Then
            btnEditar.Enabled = False
        Else
            btnEditar.Enabled = dgvComCat.SelectedRows.Count = 1
        End If
    End Sub

    ''' <summary>
    ''' Toggles state: a category already dada de baja is reactivated by resetting baja to its
    ''' type's default; otherwise, after confirmation, baja is set to now. Preloaded categories
    ''' cannot be removed. The sender is forwarded so btnGuardar_Click skips validation.
    ''' </summary>
    Private Sub btnEliminar_Click(sender As Object, e As EventArgs) Handles btnEliminar.Click

        If dgvComCat.CurrentRow Is Nothing OrElse dgvComCat.CurrentRow.Index <= -1 Then Exit Sub

        Dim CatAlcanzada As comunicacion_cat = CType(dgvComCat.CurrentRow.DataBoundItem, comunicacion_cat)

        If CatAlcanzada.vDadaDeBaja Then
            cls.Comunicacion_categoria.EstadoFila = "U"c
            cls.Comunicacion_categoria.baja = dbCOLUMNS.getDefaultValue(cls.Comunicacion_categoria.baja.GetType)
            Call btnGuardar_Click(sender, Nothing)
            Call btnBuscar_Click(Nothing, Nothing)
        Else

            If CatAlcanzada.esPrecargadaSistema Then
                MessageBox.Show("No se puede eliminar esta categoría", "Atención", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If

            If MessageBox.Show("¿Está seguro de que desea eliminar el dato?", "Atención", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                cls.Comunicacion_categoria.EstadoFila = "U"c
                cls.Comunicacion_categoria.baja = Date.Now
                Call btnGuardar_Click(sender, Nothing)
                Call btnBuscar_Click(Nothing, Nothing)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Undoes the field lock set for preloaded categories and clears the validation error.
    ''' </summary>
    Private Sub btnCancelar_Click(sender As Object, e As EventArgs) Handles btnCancelar.Click
        txtCategoria.Enabled = True
        cbxPertenece.Enabled = True

        cls.Comunicacion_categoria = Nothing
        ErrorProvider1.SetError(txtCategoria, Nothing)

        ' With an empty grid the selection handler is not run, so the record stays as just set to
        ' Nothing.
        If dgvComCat.RowCount > 0 Then dgvComCat_SelectionChanged(Nothing, Nothing)
        Call Habilitar(False)
    End Sub

    ''' <summary>
    ''' Keyboard shortcuts mirror the toolbar; any exception they raise is swallowed without a
    ''' message.
    ''' </summary>
    Private Sub dgvComCat_KeyDown(sender As Object, e As KeyEventArgs) Handles dgvComCat.KeyDown
        Try
            If e.KeyData = (Keys.Control + Keys.M) Then Call btnEditar_Click(Nothing, Nothing)

            If e.KeyData = (Keys.Control + Keys.G) Then
                If Not btnGuardar.Enabled Then
                    MessageBox.Show("primero debe agregar o modificar un registro, presione Ctrl+N para agregar o Ctrl+M para modificar un registro")
                Else
                    Call btnGuardar_Click(Nothing, Nothing)
                End If
            End If

            If e.KeyData = (Keys.Control + Keys.E) Then Call btnEliminar_Click(Nothing, Nothing)

            If e.KeyData = (Keys.Control + Keys.N) Then Call btnNuevo_Click(Nothing, Nothing)

            If e.KeyData = (Keys.Control + Keys.C) Then
                If Not btnCancelar.Enabled Then
                    MessageBox.Show("primero debe agregar o modificar un registro, presione Ctrl+N para agregar o Ctrl+M para modificar un registro")
                Else
                    Call btnCancelar_Click(Nothing, Nothing)
                End If
            End If

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Rejects only an empty text; spaces alone pass.
    ''' </summary>
    Private Sub txtCategoria_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles txtCategoria.Validating
        If txtCategoria.Text.Length = 0 Then
            ErrorProvider1.SetError(txtCategoria, "por favor ingrese la categoria")
            e.Cancel = True
        Else
            ErrorProvider1.SetError(txtCategoria, Nothing)
        End If
    End Sub

    ''' <summary>
    ''' Reloads the full list, then keeps entries whose description contains the search text,
    ''' case-insensitively. Example: "ven" matches "EVENTOS"; an empty search keeps all. The
    ''' checkbox selects dada-de-baja or active entries.
    ''' </summary>
    Private Sub btnBuscar_Click(sender As Object, e As EventArgs) Handles btnBuscar.Click

        Call cls.CargarLstComunicacion_categoria()

        If chkEliminados.Checked Then
            categoriasbinding.DataSource =
                cls.lstComunicacion_categoria.Where(Function(C) C.descripcion.ToLower.Contains(Me.txtNombreBus.Text.ToLower) AndAlso C.vDadaDeBaja).ToList
            Habilitar(False)
        Else
            categoriasbinding.DataSource =
                cls.lstComunicacion_categoria.Where(Function(C) C.descripcion.ToLower.Contains(Me.txtNombreBus.Text.ToLower) AndAlso Not C.vDadaDeBaja).ToList
            Habilitar(False)
        End If
        ' Makes the grid re-read the new list and raises its selection change, which loads the
        ' first row.
        categoriasbinding.ResetBindings(False)

    End Sub

    ''' <summary>
    ''' In the deleted view valor is ignored: only the removal button, relabelled "Reactivar", stays
    ''' usable, and the toolbar is disabled when there are no rows. Otherwise valor True is edit
    ''' mode and False is browse mode.
    ''' </summary>
    Private Sub Habilitar(ByVal valor As Boolean)
        If esEliminar Then
            If dgvComCat.Rows.Count > 0 Then
                btnNuevo.Enabled = False
                btnEditar.Enabled = False
                btnCancelar.Enabled = False
                btnEliminar.Text = "Reactivar"
                btnEliminar.Image = My.Resources.Resources.tilde_negra
                btnEliminar.Enabled = True
                ToolStrip1.Enabled = True

            Else
                ToolStrip1.Enabled = False
            End If
        Else
            tbcCategoriaComunicacion.Enabled = valor
            tsBuscar.Enabled = Not valor
            dgvComCat.Enabled = Not valor

            btnNuevo.Enabled = Not valor
            btnEditar.Enabled = Not valor
            btnEliminar.Enabled = Not valor
            btnGuardar.Enabled = valor
            btnCancelar.Enabled = valor

            btnEliminar.Text = "Dar de Baja"
            btnEliminar.Image = My.Resources.Resources.borrar
            ToolStrip1.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Copies the current record into the edit controls and rebuilds both role lists.
    ''' </summary>
    Private Sub CargarDatos()
        With cls.Comunicacion_categoria
            txtCategoria.Text = .descripcion
            cbxPertenece.Text = .pertenece
        End With
        MostrarRoles()
    End Sub

    Private Sub LimpiarDatos()

        txtCategoria.Text = ""

    End Sub

    ''' <summary>
    ''' The search it triggers calls Habilitar, which then applies the layout for the new esEliminar
    ''' value.
    ''' </summary>
    Private Sub chkEliminados_CheckedChanged(sender As Object, e As EventArgs) Handles chkEliminados.CheckedChanged
        If chkEliminados.Checked Then
            esEliminar = True
        Else
            esEliminar = False
        End If
        btnBuscar_Click(Nothing, Nothing)
    End Sub

    ''' <summary>
    ''' Creates a link flagged "N" and adds it to the category's in-memory list; this handler writes
    ''' nothing to storage.
    ''' </summary>
    Private Sub btnRolAgregar_Click(sender As Object, e As EventArgs) Handles btnRolAgregar.Click
        If Not cbxRol.SelectedItem Is Nothing Then
            cls.ComunicacionCategoriaRol = Nothing

            With cls.ComunicacionCategoriaRol
                .rol_id = CInt(cbxRol.SelectedValue)
                .Rol = CType(cbxRol.SelectedItem.DataBoundItem, rol)
                .Comunicacion_cat = cls.Comunicacion_categoria
                .EstadoFila = "N"c
            End With
            cls.Comunicacion_categoria.lstComunicacionCategoriaRol.Add(cls.ComunicacionCategoriaRol)
            MostrarRoles()
        End If
    End Sub

    Private Sub cbxRol_KeyPress(sender As Object, e As KeyPressEventArgs) Handles cbxRol.KeyPress
        ' Enter in the role combo adds the chosen role.
        If e.KeyChar = ControlChars.Cr Then
            btnRolAgregar_Click(Nothing, Nothing)
        End If
    End Sub

    ''' <summary>
    ''' MostrarRoles rebinds the grid each time, so the removal icon is set again after every
    ''' binding.
    ''' </summary>
    Private Sub dgvRoles_DataBindingComplete(sender As Object, e As DataGridViewBindingCompleteEventArgs) Handles dgvRoles.DataBindingComplete
        For Each drv As DataGridViewRow In dgvRoles.Rows
            drv.Cells(colRolQuitar.Index).Value = My.Resources.Resources.borrar
        Next
    End Sub

    Private Sub dgvRoles_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvRoles.CellContentClick
        If dgvRoles.Enabled = True Then
            'si no se hizo click sobre una fila el índice es menor que cero y no se hace nada.
            If e.ColumnIndex = colRolQuitar.Index AndAlso e.RowIndex >= 0 Then
                CType(dgvRoles.Rows(e.RowIndex).DataBoundItem, comunicacion_cat_rol).EstadoFila = "D"c
                MostrarRoles()
            End If
        End If
    End Sub

    ''' <summary>
    ''' The menu is hidden first and shown only for a dada-de-baja row; with no current row it does
    ''' not open.
    ''' </summary>
    Private Sub cmsBajas_Opening(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles cmsBajas.Opening
        btnHabilitarEstado.Enabled = False
        btnHabilitarEstado.Visible = False

        If dgvComCat.CurrentRow Is Nothing Then
            e.Cancel = True
            Exit Sub
        End If

        If CType(dgvComCat.CurrentRow.DataBoundItem, comunicacion_cat).vDadaDeBaja Then
            btnHabilitarEstado.Enabled = True
            btnHabilitarEstado.Visible = True
        End If

    End Sub

    ''' <summary>
    ''' Same reactivation as the removal button, but this sender does not skip validation, so an
    ''' empty description blocks the save.
    ''' </summary>
    Private Sub btnHabilitarEstado_Click(sender As Object, e As EventArgs) Handles btnHabilitarEstado.Click
        cls.Comunicacion_categoria.EstadoFila = "U"c
        cls.Comunicacion_categoria.baja = dbCOLUMNS.getDefaultValue(cls.Comunicacion_categoria.baja.GetType)

        btnGuardar_Click(sender, Nothing)
        btnBuscar_Click(Nothing, Nothing)
    End Sub

End Class
