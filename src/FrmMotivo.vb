' A Windows Forms maintenance screen for "motivo" records shown as a tree. Selecting a node loads
' that motivo into the edit panel, and the toolbar switches between browse mode and edit mode.
' Saving copies the panel back into the motivo and persists it inside a transaction. Every handler
' works on the shared Cls.Motivo. Add and Modify set EstadoFila before Save runs, while drop and
' reactivate set the baja date and then call the Save handler directly. After a successful save,
' Inicializar rebuilds the tree and the combos and returns the form to browse mode.
Imports modEntities
Imports modEntidad
Imports modFunciones
Imports modPermisos
Imports modEstilos
Imports modRecursos
Imports System.ComponentModel
Imports Telerik.WinControls.UI
Imports modFunciones.FuncUtiles
Imports Telerik.WinControls.UI.Data

Public Class FrmMotivo
    ''' <summary>
    ''' Holds the current motivo that all handlers read and write, and also opens the transaction
    ''' used when saving.
    ''' </summary>
    Private Cls As New ClsComunicacion
    ''' <summary>
    ''' Mirrors chkEliminados and is true while dropped motivos are listed. In that view
    ''' HabilitarEdicion offers only the reactivate action.
    ''' </summary>
    Private esEliminar As Boolean = False


    Public Sub New()
        InitializeComponent()
    End Sub

    Public Sub New(ByVal ClsVarSes As ClsVariablesSesion)
        InitializeComponent()
    End Sub

    Private Sub FrmMotivo_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ClsEstilo.AplicarEstilo(Me, ClsVariablesSesion.Instancia)

        ' preparo la lista de pertenece
        Dim lista As List(Of String) = ClsEnumerados.Instancia.lstMotivoPertenece
        ' Index 0 is a placeholder. AfterSelect selects it when pertenece is empty, and Save
        ' stores an empty pertenece for any text containing "(".
        lista.Insert(0, "(Sin definir)")
        cbxPertenece.DataSource = lista
        Inicializar()

        ' Limits the dialog text to the length of the descripcion_dialogo column of the motivo
        ' table.
        txtDialogo.MaxLength = ClsEnumerados.Instancia.getLengthColumn("motivo", "descripcion_dialogo")
    End Sub

    Private Sub Inicializar()
        cargarArbol()
        HabilitarEdicion(False)
        cargarCombos()
    End Sub

    ''' <summary>
    ''' A valor of True means edit mode: the panel and Save/Cancel are enabled, and the tree, Add,
    ''' Modify and Drop are disabled. In the dropped-motivos view valor is ignored. Only the Drop
    ''' button, relabelled as reactivate, stays usable, and the whole toolbar is disabled when the
    ''' tree has no nodes.
    ''' </summary>
    Private Sub HabilitarEdicion(ByVal valor As Boolean)
        If esEliminar Then
            If tvMotivo.GetNodeCount(True) > 0 Then
                TSBAgregar.Enabled = False
                TSBGuardar.Enabled = False
                TSBCancelar.Enabled = False
                TSBModificar.Enabled = False
                TSBBorrar.Enabled = True
                TSBBorrar.Text = "Reactivar"
                TSBBorrar.Image = My.Resources.Resources.tilde_negra

            Else
                tsClienteCategoria.Enabled = False
            End If
        Else
            pnlMotivo.Enabled = valor
            TSBGuardar.Enabled = valor
            TSBCancelar.Enabled = valor

            TSBAgregar.Enabled = Not valor
            TSBModificar.Enabled = Not valor
            TSBBorrar.Enabled = Not valor
            tvMotivo.Enabled = Not valor
            TSBBorrar.Text = "Dar de Baja"
            TSBBorrar.Image = My.Resources.Resources.borrar
            tsClienteCategoria.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds the tree from scratch, passing the checkbox state so the tree matches the current
    ''' view.
    ''' </summary>
    Private Sub cargarArbol()
        tvMotivo.Nodes.Clear()
        If chkEliminados.Checked Then
            Cls.ArmarArbolMotivos(tvMotivo, True)
        Else
            Cls.ArmarArbolMotivos(tvMotivo, False)
        End If
    End Sub

    ''' <summary>
    ''' Rebinds every combo. It runs on each selection because the group list comes from the current
    ''' Cls.Motivo. The parent list gets a blank motivo at index 0 so that no parent can be chosen.
    ''' Categories are limited to those not dropped.
    ''' </summary>
    Sub cargarCombos()
        Me.cbxCatPadres.ValueMember = "id"
        Me.cbxCatPadres.DisplayMember = "descripcionModif"

        Dim motivoVacio As motivo
        Dim list As List(Of motivo) = Nothing
        list = Cls.getArbolMotivos(0, "", "")
        motivoVacio = New motivo
        motivoVacio.descripcion = ""
        list.Insert(0, motivoVacio)

        cbxCatPadres.DataSource = list

        cbxCategoria.ValueMember = "id"
        cbxCategoria.DisplayMember = "DescPertenece"

        Dim categorias As List(Of comunicacion_cat)
        categorias = ClsEnumerados.Instancia.lst_ComunicacionCat.FindAll(Function(x) x.vDadaDeBaja = False).ToList

        Me.cbxCategoria.DataSource = categorias

        With cbxGrupo
            .DataSource = Cls.Motivo.vGrupos
            .DisplayMember = "valor"
            .ValueMember = "id"
            .AutoCompleteMode = AutoCompleteMode.Suggest
            .DropDownListElement.AutoCompleteSuggest = New CustomAutoCompleteSuggestHelper(cbxGrupo.DropDownListElement)
            .DropDownListElement.AutoCompleteSuggest.SuggestMode = SuggestMode.Contains
            cbxAjustaAnchoLista(cbxGrupo)
        End With
    End Sub

    ''' <summary>
    ''' Fills the panel from the motivo in the node's Tag and leaves the panel read-only until Add
    ''' or Modify is pressed.
    ''' </summary>
    Private Sub tvMotivo_AfterSelect(sender As Object, e As TreeViewEventArgs) Handles tvMotivo.AfterSelect
        Me.pnlMotivo.Enabled = False

        If e.Node.Tag IsNot Nothing Then
            Cls.Motivo = CType(e.Node.Tag, motivo)
            cargarCombos()

            With Cls.Motivo
                Me.txtDescripcion.Text = .descripcion
                Me.cbxCatPadres.SelectedValue = .motivo_padre_id
                If .pertenece = "" Then
                    Me.cbxPertenece.SelectedIndex = 0
                Else
                    Me.cbxPertenece.Text = .pertenece
                End If
                Me.txtDialogo.Text = .descripcion_dialogo
                Me.cbxCategoria.SelectedValue = .comunicacion_cat_id
                Me.chkEmerge.Checked = .emergeDialodo

                ' NumericUpDown raises an error when Value is set below Minimum, so an orden of 0
                ' or less shows the minimum instead.
                If .orden > 0 Then
                    Me.nudOrden.Value = .orden
                Else
                    Me.nudOrden.Value = nudOrden.Minimum
                End If
            End With
        Else
            Cls.Motivo = Nothing
        End If

        ' The group combo is shown only when the category's usa_grupos extra value is non-blank
        ' and converts to True. For example, "1" shows the combo and "0" hides it.
        Dim usaGrupos = Cls.Motivo.ComunicacionCategoria.getAdicional("usa_grupos")

        If Not String.IsNullOrWhiteSpace(usaGrupos) AndAlso CBool(usaGrupos) Then


            lblGrupo.Visible = True
            cbxGrupo.Visible = True
            Dim grupo = CType(tvMotivo.SelectedNode.Tag, motivo).grupo

            If String.IsNullOrWhiteSpace(grupo) Then
                ' Value "0" means no group, matching the check in Save, where any value not above
                ' 0 stores an empty grupo.
                cbxGrupo.SelectedValue = "0"
            Else
                ' The motivo stores the group's text, so the matching entry is found by text to
                ' select it by id.
                cbxGrupo.SelectedValue = Cls.Motivo.vGrupos.Find(Function(x) x.valor = grupo).id
            End If
        Else
            lblGrupo.Visible = False
            cbxGrupo.Visible = False
        End If
    End Sub

    Private Sub TSBAgregar_Click(sender As Object, e As EventArgs) Handles TSBAgregar.Click
        Me.txtDescripcion.Text = ""
        Me.txtDialogo.Text = ""
        Me.pnlMotivo.Enabled = True
        Me.tvMotivo.Enabled = False
        ' Pre-selects the motivo that was current as the parent, so the new motivo is placed under
        ' the selected node by default.
        Me.cbxCatPadres.SelectedValue = Cls.Motivo.id
        Me.cbxGrupo.SelectedValue = "0"
        Cls.Motivo = Nothing
        Cls.Motivo.EstadoFila = "N"c
        Me.pnlMotivo.Enabled = True
        HabilitarEdicion(True)
    End Sub

    Private Sub TSBModificar_Click(sender As Object, e As EventArgs) Handles TSBModificar.Click
        Me.pnlMotivo.Enabled = True
        Me.tvMotivo.Enabled = False

        ' Motivos preloaded by the system keep their description locked. Save and Cancel re-enable
        ' the field.
        If Cls.Motivo.esPrecargadaSistema Then
            MessageBox.Show("Algunos campos de este motivo no pueden ser modificados", "Atención", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            txtDescripcion.Enabled = False
        End If

        Me.cbxCatPadres.SelectedValue = Cls.Motivo.motivo_padre_id
        Cls.Motivo.EstadoFila = "U"c
        HabilitarEdicion(True)
    End Sub

    Private Sub TSBBorrar_Click(sender As Object, e As EventArgs) Handles TSBBorrar.Click
        ' A False result is reported as the motivo still having children.
        If Cls.VerificarMotivos(Cls.Motivo) Then
            If Cls.Motivo.esPrecargadaSistema Then
                MessageBox.Show("No se puede eliminar este motivo", "Eliminar", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Else
                ' A dropped motivo is reactivated without confirmation by resetting baja to the
                ' column's default date. Otherwise the user confirms, and baja is stamped with the
                ' current time.
                If Cls.Motivo.vDadaDeBaja Then
                    Cls.Motivo.EstadoFila = "U"c
                    Cls.Motivo.baja = CType(dbCOLUMNS.getDefaultValue(Cls.Motivo.baja.GetType), Date)
                    TSBGuardar_Click(sender, Nothing)
                Else
                    If MessageBox.Show("Esta seguro que desea eliminar " & Cls.Motivo.descripcion, "Eliminar", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                        Cls.Motivo.EstadoFila = "U"c
                        Cls.Motivo.baja = Date.Now
                        TSBGuardar_Click(sender, e)
                    End If
                End If
            End If
        Else
            MessageBox.Show("No puede eliminar una categoria que tenga subcategias. Elimine primero las subcategorias.", "Eliminar", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If
    End Sub

    Private Sub TSBGuardar_Click(sender As Object, e As EventArgs) Handles TSBGuardar.Click

        ' Nothing is written if any child control fails validation.
        If Not ValidateChildren() Then Exit Sub

        txtDescripcion.Enabled = True

        With Cls.Motivo
            .descripcion = txtDescripcion.Text.ToUpper
            .motivo_padre_id = Me.cbxCatPadres.SelectedValue
            ' Any text containing "(" is treated as the "(Sin definir)" placeholder and stored as
            ' empty.
            If Not Me.cbxPertenece.Text.Contains("(") Then
                .pertenece = Me.cbxPertenece.Text
            Else
                .pertenece = ""
            End If

            .comunicacion_cat_id = CInt(Me.cbxCategoria.SelectedValue)
            .descripcion_dialogo = txtDialogo.Text
            .orden = nudOrden.Value

            ' The group is stored by its text rather than its id. Selected value 0 stores an empty
            ' string.
            If (cbxGrupo.SelectedValue > 0) Then
                .grupo = CType(cbxGrupo.SelectedItem.DataBoundItem, datoCadena).valor.ToString
            Else
                .grupo = ""
            End If
            If chkEmerge.Checked Then
                .setAdicional("emerge_dialogo", "1")
            Else
                .setAdicional("emerge_dialogo", "")
            End If

        End With

        Dim Result As Boolean = False
        ' The transaction must be opened before PersistirMotivo, because gettrn returns the
        ' transaction this call started. Any exception rolls it back and leaves the form in edit
        ' mode.
        Cls.IniciarTrn()

        Try
            Cls.PersistirMotivo()
            Cls.gettrn.Commit()
            Result = True
        Catch ex As Exception
            Cls.gettrn.Rollback()
            MessageBox.Show("Se produjo un error: " & ex.Message, "Atención", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

        If Result Then
            MessageBox.Show(My.Resources.Resources.EXITO_GUARDAR, "Éxito", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Inicializar()
        End If

    End Sub

    ''' <summary>
    ''' Only the description field and the group combo are restored here. The other fields keep
    ''' their edited text until the next node is selected.
    ''' </summary>
    Private Sub TSBCancelar_Click(sender As Object, e As EventArgs) Handles TSBCancelar.Click

        txtDescripcion.Enabled = True

        HabilitarEdicion(False)

        ' Restore the group from the selected node's own motivo, discarding the edited value. With
        ' no node selected there is no group.
        Dim grupo As String = If(tvMotivo.SelectedNode Is Nothing, "", CType(tvMotivo.SelectedNode.Tag, motivo).grupo)

        If String.IsNullOrWhiteSpace(grupo) Then
            cbxGrupo.SelectedValue = "0"
        Else
            cbxGrupo.SelectedValue = Cls.Motivo.vGrupos.Find(Function(x) x.valor = grupo).id
        End If
    End Sub


    ''' <summary>
    ''' Switches between the active and dropped views, rebuilding the tree and resetting the toolbar
    ''' for the new view.
    ''' </summary>
    Private Sub chkEliminados_CheckedChanged(sender As Object, e As EventArgs) Handles chkEliminados.CheckedChanged
        If chkEliminados.Checked Then
            esEliminar = True
        Else
            esEliminar = False
        End If
        cargarArbol()
        HabilitarEdicion(False)

    End Sub

    ''' <summary>
    ''' Context-menu reactivation, using the same steps as the reactivate path in TSBBorrar_Click.
    ''' </summary>
    Private Sub btnHabilitarEstado_Click(sender As Object, e As EventArgs) Handles btnHabilitarEstado.Click


        Cls.Motivo.EstadoFila = "U"c
        Cls.Motivo.baja = CType(dbCOLUMNS.getDefaultValue(Cls.Motivo.baja.GetType), Date)
        TSBGuardar_Click(sender, Nothing)

    End Sub

    ''' <summary>
    ''' The reactivate item is shown only for a dropped motivo. The menu does not open at all when
    ''' no node is selected.
    ''' </summary>
    Private Sub cmsBajas_Opening(sender As Object, e As CancelEventArgs) Handles cmsBajas.Opening

        btnHabilitarEstado.Enabled = False
        btnHabilitarEstado.Visible = False

        If tvMotivo.SelectedNode Is Nothing Then
            e.Cancel = True
            Exit Sub
        End If


        If CType(tvMotivo.SelectedNode.Tag, motivo).vDadaDeBaja Then
            btnHabilitarEstado.Enabled = True
            btnHabilitarEstado.Visible = True
        End If
    End Sub

End Class
