' Edits a single task (tarea) in a dialog: a constructor seeds the task held by the ClsTarea
' helper, Load fills the controls from it, and Grabar copies the controls back onto the same task.
' When the guardar flag is set, saving runs inside one transaction opened on that helper, which
' can also write a default dialogue line or a dialogue for the chosen motive. When the flag is not
' set, nothing is written and the caller receives the task through the form's Tag. Finalization
' options and the discount option only appear for finished tasks whose parent category's process
' is CARTA or LLAMADO.
Imports modEntidad
Imports modEntities
Imports modEstilos

Public Class FrmTarea

    ''' <summary>
    ''' Set by every constructor from the grabar argument; when False, Grabar skips the transaction
    ''' and only hands the edited task back through Tag.
    ''' </summary>
    Private guardar As Boolean
    ''' <summary>
    ''' Holds the task being edited, and the transaction that Grabar opens, commits or rolls back on
    ''' it.
    ''' </summary>
    Private Cls As New ClsTarea

    Public Sub New(Optional grabar As Boolean = True)
        ' Llamada necesaria para el diseñador.
        InitializeComponent()
        guardar = grabar
    End Sub
    ''' <summary>
    ''' Builds a new task from a communication line: the entity defaults to the line's own and the
    ''' responsible user defaults to the session user. The category is only set when categoriaId is
    ''' positive, so 0 leaves it blank in the combo.
    ''' </summary>
    Public Sub New(ComunicLine As comunicacion_linea, Optional grabar As Boolean = True, Optional usuario As usuario = Nothing, Optional Entidad As entidad = Nothing, Optional categoriaId As Integer = 0)
        ' Llamada necesaria para el diseñador.
        InitializeComponent()

        Cls.Tarea.Comunicacion_linea = ComunicLine
        Cls.Tarea.comunicacion_linea_id = ComunicLine.id

        If Entidad IsNot Nothing Then
            Cls.Tarea.Entidad = Entidad
            Cls.Tarea.entidad_id = Entidad.id
        Else
            Cls.Tarea.Entidad = ComunicLine.Entidad
            Cls.Tarea.entidad_id = ComunicLine.entidad_id
        End If

        If usuario IsNot Nothing Then
            Cls.Tarea.Usuario_responsable = usuario
            Cls.Tarea.usuario_id_responsable = usuario.id
        Else
            Cls.Tarea.Usuario_responsable = ClsVariablesSesion.Instancia.Usuario
            Cls.Tarea.usuario_id_responsable = ClsVariablesSesion.Instancia.Usuario.id
        End If

        If categoriaId > 0 Then
            Cls.Tarea.tarea_categoria_id = categoriaId
        End If

        guardar = grabar
    End Sub
    ''' <summary>
    ''' Edits an existing task; the helper's Entidad is taken from the task so both refer to the
    ''' same entity.
    ''' </summary>
    Public Sub New(ClsVar As ClsVariablesSesion, T As tarea, Optional grabar As Boolean = True)
        ' Llamada necesaria para el diseñador.
        InitializeComponent()
        Cls.Tarea = T
        Cls.Entidad = T.Entidad
        guardar = grabar
    End Sub
    Public Sub New(Entidad As entidad, Optional grabar As Boolean = True)
        ' Llamada necesaria para el diseñador.
        InitializeComponent()
        Cls.Tarea.Entidad = Entidad
        Cls.Tarea.entidad_id = Entidad.id
        guardar = grabar
    End Sub

    Private Sub FrmTarea_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ClsEstilo.AplicarEstilo(Me, ClsVariablesSesion.Instancia)

        lblFinalizcion.Visible = False
        cbxFinalizacion.Visible = False
        chkDescuento.Visible = False

        dtpFechaHoraFin.Enabled = False


        With cbxUsuarioResponsable
            .ValueMember = "id"
            .DisplayMember = "usuario"
            ' Only users linked to the session's branch are offered, so a stored responsible user
            ' outside that list leaves the combo with no selection and fails validation on save.
            .DataSource = ClsVariablesSesion.Instancia.Sucursal.lst_UsuarioSucursal.Select(Function(us) us.Usuario).ToList()
            .SelectedValue = Cls.Tarea.usuario_id_responsable

        End With
        cargarTarea()

        txtDescripcion.Select()

        ' An existing task stays editable only for its responsible user. Hablitar runs after
        ' cargarTarea, so it overrides the description state set by the estado combo handler.
        If Cls.Tarea.id > 0 Then

            If ClsVariablesSesion.Instancia.Usuario.id = Cls.Tarea.usuario_id_responsable Then
                Hablitar(True)
            Else
                Hablitar(False)
            End If

        Else
            chbxEdirtar.Visible = False
        End If
        ' Empty observations collapse the panel that shows the previous observation history.
        If Cls.Tarea.observaciones.ToString.Trim.Length = 0 Then
            sppObse.Panel1Collapsed = True
        End If
        If Cls.Tarea.entidad_id > 0 Then

            chkContacto.Checked = True
        Else
            lblNyAEntidad.Text = "Buscar Cliente"
            lblNyAEntidad.TextAlign = System.Drawing.ContentAlignment.MiddleRight


        End If

    End Sub

    ''' <summary>
    ''' Toggles every field a non-responsible user must not change; the edit checkbox is hidden
    ''' along with them.
    ''' </summary>
    Public Sub Hablitar(flg As Boolean)
        cbxFinalizacion.Enabled = flg
        cbxUsuarioResponsable.Enabled = flg
        cbxTareaCat.Enabled = flg
        dtpFechaHoraTarea.Enabled = flg
        chbxFin.Enabled = flg
        chbxEdirtar.Visible = flg
        txtDescripcion.Enabled = flg

    End Sub
    Private Sub controlesAdicionales()

        ' Only finished tasks whose parent category's process is CARTA or LLAMADO get the
        ' finalization combo, and it lists only finalizations of that parent category.
        If (Cls.Tarea.estado = "FINALIZADA" AndAlso
            Cls.Tarea.Tarea_categoria.Tarea_categoria_Padre.proceso = "CARTA") Or
                (Cls.Tarea.estado = "FINALIZADA" AndAlso
                Cls.Tarea.Tarea_categoria.Tarea_categoria_Padre.proceso = "LLAMADO") Then

            'I N T E R F A Z 
            Me.MinimumSize = New Size(492, 436)
            Me.Height = 436

            lblFinalizcion.Visible = True

            With cbxFinalizacion
                .DisplayMember = "descripcion"
                .ValueMember = "id"
                .DataSource = ClsEnumerados.Instancia.Tarea_Finalizaciones.Where(Function(tf) tf.tarea_categoria_id = Cls.Tarea.Tarea_categoria.tarea_categoria_padre_id).ToList()
                .Visible = True
                .SelectedItem = 0
            End With

            If Cls.Tarea.Tarea_categoria.Tarea_categoria_Padre.proceso = "LLAMADO" Then
                chkDescuento.Visible = True
            End If

        End If
    End Sub
    ''' <summary>
    ''' Copies the task into the controls. Setting dtpFechaHoraTarea fires its ValueChanged handler,
    ''' which moves the end date to start plus 30 minutes, so the end date must be assigned after
    ''' the start date.
    ''' </summary>
    Private Sub cargarTarea()

        With Cls.Tarea

            cbxEstado.DataSource = ClsEnumerados.Instancia.lst_Estado_Tarea

            If .id > 0 Then

                cbxPrioridad.Text = .prioridad
                cbxEstado.Text = .estado
                dtpFechaHoraTarea.Value = .fecha_hora_tarea
                dtpFechaHoraFin.Value = .fecha_hora_fin
                controlesAdicionales()
            Else
                ' New task: the start is the session time, and the end is then overwritten to one
                ' day later. For example, 10:00 gives an end of 10:00 on the next day, not 10:30.
                cbxPrioridad.SelectedIndex = 0
                cbxEstado.SelectedIndex = 0
                dtpFechaHoraTarea.Value = ClsVariablesSesion.Instancia.FechaHora
                dtpFechaHoraFin.Value = dtpFechaHoraTarea.Value.AddDays(1)
            End If

            txtDescripcion.Text = .descripcion

            txtTEContacto.Text = .telefono_contacto

            If .usuario_id_responsable <> 0 Then
                cbxUsuarioResponsable.SelectedValue = .usuario_id_responsable
            End If

            ' Once an entity is set, it can no longer be replaced from this form.
            If .entidad_id <> 0 Then

                lblNyAEntidad.Enabled = False
                chkContacto.Enabled = False
                btnBuscarEntidad.Visible = False

            End If
            lblNyAEntidad.Text = .Entidad.ApeyNom
            cbxEstado.Text = .estado
            txtObser.Text = .observaciones
            cbxPrioridad.Text = .prioridad
        End With

        With cbxTareaCat
            .DisplayMember = "descripcionModif"
            .ValueMember = "id"
            .DataSource = Cls.getArbolTareaCategorias(0, "")
            ' Without a category, the text is cleared so the first tree item does not look
            ' selected.
            If Cls.Tarea.tarea_categoria_id <> 0 Then
                .SelectedValue = Cls.Tarea.tarea_categoria_id
            Else
                .Text = ""
            End If

        End With
        With cbxMotivoCmLn
            .DisplayMember = "descripcion"
            .ValueMember = "id"
            .DataSource = ClsEnumerados.Instancia.Motivos

        End With

    End Sub


    Private Sub btnGrabar_Click(sender As Object, e As EventArgs) Handles btnGrabar.Click
        Dim res As Boolean

        ' ValidateChildren runs the Validating handlers below; a missing responsible user or an
        ' empty description stops the save.
        If Me.ValidateChildren Then
            Try
                With Cls.Tarea

                    ' Only a new task with the contact option on gets a contact line added to its
                    ' description. For example, "Call" with entity "X" and phone "555" becomes
                    ' "Call", a line break, then "Contactar X 555".
                    If .id = 0 AndAlso chkContacto.Checked = True Then
                        .descripcion = txtDescripcion.Text & vbCrLf & "Contactar " & lblNyAEntidad.Text & " " & txtTEContacto.Text
                    Else
                        .descripcion = txtDescripcion.Text
                    End If

                    ' Safe to cast here because the Validating handler has already rejected an
                    ' empty selection.
                    .usuario_id_responsable = DirectCast(cbxUsuarioResponsable.SelectedItem, usuario).id
                    ' The creation time is stamped only once, when the task has no id yet.
                    If .id = 0 Then
                        .fecha_hora = ClsMain.FechaHora
                    End If

                    .fecha_hora_tarea = dtpFechaHoraTarea.Value
                    .fecha_hora_fin = dtpFechaHoraFin.Value
                    .telefono_contacto = txtTEContacto.Text
                    ' entidad_id is taken from the entity object at save time, so an entity chosen
                    ' through btnBuscarEntidad reaches the id only here.
                    .entidad_id = .Entidad.id

                    ' New observations are appended to the earlier text, never replace it. For
                    ' example, "a" plus "b" gives "a b" followed by a line break; an empty box
                    ' leaves observaciones unchanged.
                    If txtObservaciones.Text.Length > 0 Then
                        .observaciones = txtObser.Text & " " & txtObservaciones.Text & vbCrLf

                    End If
                    .prioridad = 4 'Valor fijado por default
                    .estado = cbxEstado.Text
                    .tarea_categoria_id = CInt(cbxTareaCat.SelectedValue)

                    If .id > 0 Then

                        ' For an existing CARTA or LLAMADO task, a new finalization row marked "N"
                        ' is built from the combo. If the discount option is shown and checked,
                        ' the row instead uses the "CON DESCUENTO" finalization of the same parent
                        ' category.
                        If .Tarea_categoria.Tarea_categoria_Padre.proceso = "CARTA" Or
                            .Tarea_categoria.Tarea_categoria_Padre.proceso = "LLAMADO" Then
                            'Finalizacion
                            Dim TTF As New tarea_tarea_finalizacion

                            TTF.EstadoFila = "N"c
                            TTF.tarea_finalizacion_id = CInt(cbxFinalizacion.SelectedValue)

                            If chkDescuento.Visible And chkDescuento.Checked Then
                                TTF.tarea_finalizacion_id = ClsEnumerados.Instancia.Tarea_Finalizaciones.Where(Function(tf) tf.descripcion = "CON DESCUENTO" And tf.tarea_categoria_id = Cls.Tarea.Tarea_categoria.tarea_categoria_padre_id).ToList.First.id
                            End If

                            ' A finalization left unsaved by an earlier attempt (answered No, or
                            ' rolled back) is replaced, not saved twice.
                            .lst_TareaTareaFinalizacion.RemoveAll(Function(f) f.EstadoFila = "N"c)
                            .lst_TareaTareaFinalizacion.Add(TTF.Clone)
                        End If

                        ' The parameter defaults to "0"; when it is "1" and the state is
                        ' FINALIZADA, the user must confirm, and then becomes the responsible user
                        ' and the end time is stamped now.
                        If CBool(parametro.GetValor("MODIFICAR RESPONSABLE TAREA FINALIZADA", "0", "Indica si al colocar la tarea en FINALIZADA consideramos el usuario responsable como el de la sesion (1=si")) AndAlso
                            .estado = "FINALIZADA" Then

                            If MessageBox.Show("Atención esta por FINALIZAR la TAREA por lo cual la misma no se podrá volver a modificar y además se asignará Ud. como Usuario Responsable." & vbCrLf & "Está seguro?", "Finalizar Tarea", MessageBoxButtons.YesNo, MessageBoxIcon.Information) = DialogResult.No Then
                                ' Answering No leaves the form open with the task fields already
                                ' overwritten from the controls.
                                Exit Sub
                            End If

                            .usuario_id_responsable = ClsVariablesSesion.Instancia.Usuario.id
                            .fecha_hora_fin = ClsMain.FechaHora
                        End If
                    Else
                        ' A new task records the session user as the one who registered it.
                        .usuario_id_registro = ClsVariablesSesion.Instancia.Usuario.id
                    End If

                End With

                res = False
                ' Only a committed transaction, or a form that does not persist, counts as success
                ' and closes the form.
                If guardar Then

                    Try
                        Cls.IniciarTrn()

                        ' The default dialog is written in the save transaction, before the task
                        ' that takes its line id.
                        If parametro.GetValor("AGREGAR COMUNICACION LINEA DEFECTO", "0", "Agregar por defecto un diálogo (comunicacion_linea) a la tarea.") = "1" Then
                            Cls.PersistirComunicacion()
                            Cls.AgregarComoDialogo(False, 0)
                            Cls.Tarea.Comunicacion_linea.lst_Tarea.Add(Me.Cls.Tarea)
                        End If
                        If Cls.PersistirTarea() Then
                            ' The optional dialogue overwrites observaciones with only the new
                            ' text. It creates the communication first when the line has none,
                            ' then adds the dialogue with the chosen motive.
                            If chkDialogo.Visible AndAlso chkDialogo.Checked Then
                                Cls.Tarea.observaciones = txtObservaciones.Text
                                Dim motivo = cbxMotivoCmLn.SelectedValue
                                If Cls.Tarea.Comunicacion_linea.comunicacion_id = 0 Then
                                    Cls.PersistirComunicacion()
                                End If
                                Cls.AgregarComoDialogo(True, CInt(motivo))
                            End If
                        End If
                        Cls.gettrn.Commit()
                        res = True
                    Catch ex As Exception
                        ' On any failure the whole save is rolled back and the form stays open, so
                        ' the user can retry.
                        Cls.gettrn.Rollback()
                        MessageBox.Show(My.Resources.Resources.ERROR_GUARDAR & vbCrLf & ex.Message, "Atención", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    End Try
                Else
                    res = True
                End If
                If res Then

                    ' Callers read the edited task from Tag, which matters most when guardar is
                    ' False and nothing was written.
                    Me.Tag = Cls.Tarea

                    MessageBox.Show("La tarea se ha guardado correctamente.", "Atención", MessageBoxButtons.OK, MessageBoxIcon.Information)

                    Me.DialogResult = Windows.Forms.DialogResult.OK
                    Me.Close()

                End If
            Catch ex As Exception
                MessageBox.Show(ex.Message)
            End Try
        End If
    End Sub

    Private Sub btnCancelar_Click(sender As Object, e As EventArgs) Handles btnCancelar.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub btnBuscarEntidad_Click(sender As Object, e As EventArgs) Handles btnBuscarEntidad.Click


        ' The search dialog returns the chosen entity in its Tag; the phone box is refilled from
        ' that entity's phone numbers.
        Dim dlg As New DlgEntidad(ClsVariablesSesion.Instancia)

        If dlg.ShowDialog() = Windows.Forms.DialogResult.OK Then

            Cls.Tarea.Entidad = DirectCast(dlg.Tag, entidad)

            lblNyAEntidad.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
            lblNyAEntidad.Text = Cls.Tarea.Entidad.ApeyNom

            txtTEContacto.Text = Cls.Tarea.Entidad.v_telefonos
            chkContacto.Visible = True
            chkContacto.Checked = True


        End If

        dlg.Dispose()
        dlg = Nothing

    End Sub

    Private Sub btnEliminar_Click(sender As Object, e As EventArgs)
        Cls.Tarea.Entidad = Nothing
        lblNyAEntidad.Text = ""
    End Sub

    Private Sub dtpFechaHoraTarea_ValueChanged(sender As Object, e As EventArgs) Handles dtpFechaHoraTarea.ValueChanged
        ' Every change of the start keeps a 30-minute window, which discards any end date chosen
        ' earlier.
        dtpFechaHoraFin.Value = dtpFechaHoraTarea.Value.AddMinutes(30)
    End Sub

    Private Sub btnFinalizar_Click(sender As Object, e As EventArgs)
        Cls.Tarea.estado = "FINALIZADA"
        cbxEstado.Text = "FINALIZADA"
    End Sub

    Private Sub chbxFin_CheckedChanged(sender As Object, e As EventArgs) Handles chbxFin.CheckedChanged
        ' The end date starts disabled on Load and can only be edited while this box is checked.
        dtpFechaHoraFin.Enabled = chbxFin.Checked
    End Sub

    Private Sub cbxEstado_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbxEstado.SelectedIndexChanged
        ' Only the INICIADA state lets the description be edited and hides the second panel. This
        ' runs whenever cargarTarea sets the state, before Hablitar is applied.
        If cbxEstado.SelectedValue.ToString = "INICIADA" Then
            SplitContainer1.Panel2Collapsed = True
            txtDescripcion.Enabled = True
        Else
            SplitContainer1.Panel2Collapsed = False
            txtDescripcion.Enabled = False
        End If
    End Sub

    Private Sub chbxEdirtar_CheckedChanged(sender As Object, e As EventArgs) Handles chbxEdirtar.CheckedChanged
        txtDescripcion.Enabled = chbxEdirtar.Checked
    End Sub

    ''' <summary>
    ''' Setting e.Cancel makes ValidateChildren return False, which blocks Grabar; a valid value
    ''' clears the error icon.
    ''' </summary>
    Private Sub cbxUsuarioResponsable_Validating(sender As Object, e As ComponentModel.CancelEventArgs) Handles cbxUsuarioResponsable.Validating
        If cbxUsuarioResponsable.SelectedItem Is Nothing Then
            erpError.SetError(cbxUsuarioResponsable, "Indique usuario responsable.")
            e.Cancel = True
        Else
            erpError.SetError(cbxUsuarioResponsable, Nothing)
        End If

    End Sub

    Private Sub txtDescripcion_Validating(sender As Object, e As ComponentModel.CancelEventArgs) Handles txtDescripcion.Validating
        If txtDescripcion.Text = "" Then
            erpError.SetError(txtDescripcion, "Indique una descripción.")
            e.Cancel = True
        Else
            erpError.SetError(txtDescripcion, Nothing)
        End If
    End Sub
End Class
