' Shows the session user's tasks in a grid and lets the user filter, open, create and follow them.
' The filters are status link labels, a date range, registered-or-assigned radio buttons and a
' category combo. Load styles the form, saves the grid's default colours, fills the category combo
' and runs BuscarTareas. The search button, new-task and edit actions also refresh through
' BuscarTareas, which fills Cls.lst_Tarea and rebinds the grid through bgstarea. After each
' binding, DataBindingComplete recolours every row from the saved colours.
Imports modEntities
Imports modFunciones
Imports modEstilos
Public Class FrmAdmTareas

    ''' <summary>
    ''' Holds the list of tasks shown in the grid and the task being opened; BuscarTareas replaces
    ''' lst_Tarea on each refresh.
    ''' </summary>
    Private Cls As New ClsTarea
    Private bgstarea As New BindingSource
    Private _idSucursal As Integer

    ''' <summary>
    ''' Captured in Load; DataBindingComplete resets every row to these before applying overdue and
    ''' sucursal colours, so no row keeps a highlight from an earlier refresh.
    ''' </summary>
    Dim colFore As Color
    Dim colSelFore As Color
    Dim colBack As Color
    Dim colSelBack As Color

    Private inicio As Boolean = True
    ''' <summary>
    ''' Task to select once loading ends; only used when its id is greater than zero.
    ''' </summary>
    Private objetoAUbicar As tarea

    ''' <summary>
    ''' When it has items, BuscarTareas shows this list instead of querying, so the filter controls
    ''' do not change what a refresh shows.
    ''' </summary>
    Protected ListaTareasAMostrar As New List(Of tarea)

    Public Sub New()
        InitializeComponent()
    End Sub

    Public Sub New(objetoAUbicar As tarea)
        InitializeComponent()
        Me.objetoAUbicar = objetoAUbicar
    End Sub

    Public Sub New(lstTareas As List(Of tarea))
        InitializeComponent()
        ListaTareasAMostrar = lstTareas
    End Sub

    ''' <summary>
    ''' Runs the Load handler directly, repeating the whole setup including a new search.
    ''' </summary>
    Public Sub Iniciar()
        FrmAdministradorTareas_Load(Me, Nothing)
    End Sub

    Private Sub FrmAdministradorTareas_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ClsEstilo.AplicarEstilo(Me, ClsVariablesSesion.Instancia)
        btnBuscar.Image = My.Resources.Resources.actualizar
        dgvTareas.AutoGenerateColumns = False
        Me.Text = "TAREAS DE " & ClsVariablesSesion.Instancia.Usuario.ApeyNom.ToUpper
        '*Recupero los colores normales de la grilla
        colFore = dgvTareas.DefaultCellStyle.ForeColor
        colSelFore = dgvTareas.DefaultCellStyle.SelectionForeColor
        colBack = dgvTareas.DefaultCellStyle.BackColor
        colSelBack = dgvTareas.DefaultCellStyle.SelectionBackColor

        ' Iniciada, Procesando and Conflicto start selected and Finalizada unselected; unselecting
        ' Finalizada also collapses panel 1 of splPpal.
        ColAsingado.Visible = False
        setFormatoLink(lklIniciada, True)
        setFormatoLink(lklIniciada, True)
        setFormatoLink(lklProcesando, True)
        setFormatoLink(lklConflicto, True)
        setFormatoLink(lklFinalizada, False)

        Dim todasTareasCategoria As New tarea_categoria
        todasTareasCategoria.descripcion = "TODOS"
        Dim lstTareaCategoria As New List(Of tarea_categoria)
        lstTareaCategoria.Add(todasTareasCategoria)
        lstTareaCategoria.AddRange(ClsEnumerados.Instancia.lst_TareaCategoria)
        With cbxTareaCategoria
            .DisplayMember = "descripcion"
            .ValueMember = "id"
            .DataSource = lstTareaCategoria
        End With

        splPpal.Panel1Collapsed = True

        GridFinder1.Grilla = dgvTareas

        BuscarTareas()

        inicio = False
        ' Runs after the full search, then UbicarTarea replaces the grid contents with just this
        ' task.
        If objetoAUbicar IsNot Nothing AndAlso objetoAUbicar.id > 0 Then
            UbicarTarea(objetoAUbicar)
        End If


        ColSucursal.Visible = False


    End Sub

    ''' <summary>
    ''' Appends to the caller's list a "TODAS" entry with id 0, then every known sucursal whose id
    ''' is in idSucursales, in ClsEnumerados' order.
    ''' </summary>
    Private Shared Sub CargarListasSucursales(ByVal idSucursales As List(Of Integer), ByRef sucursales As List(Of sucursal))
        Dim todasLasSucursales = From i In ClsEnumerados.Instancia.lst_Sucursal
                                 Where idSucursales.Contains(i.id)
                                 Select i

        Dim sucTodas As New sucursal
        sucTodas.nombre = "TODAS"
        sucTodas.id = 0
        sucursales.Add(sucTodas)
        sucursales.AddRange((From i In todasLasSucursales).ToList())
    End Sub

    Private Function obtenerIdSucursalesDGV() As List(Of Integer)
        Dim idSucursales As List(Of Integer)

        ' Distinct sucursal ids of the loaded tasks, read through each task's Comunicacion_linea;
        ' tasks in sucursales 3, 3 and 5 give {3, 5}.
        idSucursales = (From i In Cls.lst_Tarea
                        Group By i.Comunicacion_linea.sucursal_id Into Group
                        Select sucursal_id).ToList()

        Return idSucursales
    End Function

    ''' <summary>
    ''' A link's selected state is stored only in its BackColor (black selected, transparent not),
    ''' and EstaVisitado reads it back, so changing these colours changes the search filters; for
    ''' Finalizada it also shows or hides panel 1.
    ''' </summary>
    Private Sub setFormatoLink(lkl As LinkLabel, visitado As Boolean)
        If visitado = True Then
            lkl.BackColor = Color.Black
            lkl.LinkColor = Color.White
        Else
            lkl.BackColor = Color.Transparent
            lkl.LinkColor = Color.Black
        End If
        If lkl.Name = lklFinalizada.Name Then
            splPpal.Panel1Collapsed = Not visitado
        End If
    End Sub

    ''' <summary>
    ''' Any BackColor other than Transparent counts as selected.
    ''' </summary>
    Private Function EstaVisitado(lkl As LinkLabel) As Boolean
        If lkl.BackColor = Color.Transparent Then
            Return False
        Else
            Return True
        End If
    End Function

    ''' <summary>
    ''' Source order: a single given task, else the preset list, else a query built from the current
    ''' filter controls.
    ''' </summary>
    Private Sub BuscarTareas(Optional unaTarea As tarea = Nothing)
        If unaTarea IsNot Nothing Then
            Dim lst As New List(Of tarea)
            lst.Add(unaTarea)
            Cls.lst_Tarea = lst
        Else
            If ListaTareasAMostrar IsNot Nothing AndAlso ListaTareasAMostrar.Count > 0 Then
                Cls.lst_Tarea = ListaTareasAMostrar
            Else


                ' Each user-id argument gets the session user's id only when its radio button is
                ' checked, otherwise 0; with rbtAsignadas checked and user 12 the pair is (0, 12).
                Cls.CargarTareas(EstaVisitado(lklIniciada), EstaVisitado(lklProcesando),
                             EstaVisitado(lklConflicto), EstaVisitado(lklFinalizada),
                             ucFechaAmigable.FechaDesde, ucFechaAmigable.FechaHasta,
                             If(rbtRegistradas.Checked, ClsVariablesSesion.Instancia.Usuario.id, 0),
                             If(rbtAsignadas.Checked, ClsVariablesSesion.Instancia.Usuario.id, 0),
                             CInt(cbxTareaCategoria.SelectedValue))


            End If
        End If
        ' A new SortList over lst_Tarea is bound on each refresh; rows auto-size and the
        ' description wraps so the full text is visible.
        bgstarea.DataSource = New SortList(Of tarea)(Cls.lst_Tarea)
        descripcionCom.DefaultCellStyle.WrapMode = DataGridViewTriState.True
        dgvTareas.AutoSizeRowsMode = DataGridViewAutoSizeRowsMode.AllCells

        dgvTareas.DataSource = bgstarea
        ' With registered tasks shown the assignee column appears, with assigned tasks the
        ' registration column appears.
        ColAsingado.Visible = rbtRegistradas.Checked
        colRegistro.Visible = rbtAsignadas.Checked
    End Sub

    Private Sub lklEstado_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lklIniciada.LinkClicked,
                                    lklProcesando.LinkClicked, lklConflicto.LinkClicked, lklFinalizada.LinkClicked
        ' Toggles the clicked status link; the grid does not change until the next search.
        setFormatoLink(DirectCast(sender, LinkLabel), Not EstaVisitado(DirectCast(sender, LinkLabel)))
    End Sub


    Private Sub btnBuscar_Click(sender As Object, e As EventArgs) Handles btnBuscar.Click
        BuscarTareas()
    End Sub

    ''' <summary>
    ''' Shows only the given task, clears any selection, then selects the first row whose id
    ''' matches.
    ''' </summary>
    Public Sub UbicarTarea(unaTarea As tarea)
        BuscarTareas(unaTarea)
        For Each row As DataGridViewRow In dgvTareas.SelectedRows
            row.Selected = False
        Next
        For Each row As DataGridViewRow In dgvTareas.Rows
            If DirectCast(row.DataBoundItem, tarea).id = unaTarea.id Then
                row.Selected = True
                Exit Sub
            End If
        Next
    End Sub

    Private Sub dgvTareas_DataBindingComplete(sender As Object, e As DataGridViewBindingCompleteEventArgs) Handles dgvTareas.DataBindingComplete
        ' Rows whose fecha_hora_fin is earlier than this moment take lblVencidas' back colour,
        ' keeping that legend label and the overdue rows the same colour.
        Dim ahora = ClsMain.FechaHora

        For Each row As DataGridViewRow In dgvTareas.Rows
            row.DefaultCellStyle.ForeColor = colFore
            row.DefaultCellStyle.SelectionForeColor = colSelFore
            row.DefaultCellStyle.BackColor = colBack
            row.DefaultCellStyle.SelectionBackColor = colSelBack

            If row.DataBoundItem.fecha_hora_fin < ahora Then
                row.DefaultCellStyle.BackColor = lblVencidas.BackColor
            End If

            ' The sucursal colour is set for both normal and selected states so it stays visible
            ' on a selected row; without a colour the cell falls back to the saved defaults.
            Dim sucursalColor As Color = CType(row.DataBoundItem, tarea).vSucursal.vColor
            Dim unColor As New Color()
            If sucursalColor <> Nothing AndAlso sucursalColor <> unColor Then
                row.Cells(ColSucursal.Index).Style.BackColor = sucursalColor
                row.Cells(ColSucursal.Index).Style.SelectionBackColor = sucursalColor
            Else
                row.Cells(ColSucursal.Index).Style.BackColor = colBack
                row.Cells(ColSucursal.Index).Style.SelectionBackColor = colSelBack
            End If
        Next

        ' Shows the row count, for example "#7" for seven tasks.
        lblCantTareas.Text = String.Format("#{0}", dgvTareas.Rows.Count)
    End Sub

    ''' <summary>
    ''' The grid refreshes only when the new-task dialog returns OK.
    ''' </summary>
    Private Sub btnNuevaTarea_Click(sender As Object, e As EventArgs) Handles btnNuevaTarea.Click
        Dim frmAbm As New FrmTarea(True)
        If frmAbm.ShowDialog = Windows.Forms.DialogResult.OK Then
            BuscarTareas()
        End If
    End Sub

    Private Sub dgvTareas_CellMouseDoubleClick(sender As Object, e As DataGridViewCellMouseEventArgs) Handles dgvTareas.CellMouseDoubleClick
        If dgvTareas.CurrentRow IsNot Nothing Then
            ' Only tasks whose responsible user is the session user open for editing;
            ' double-clicking any other row does nothing.
            If dgvTareas.CurrentRow.DataBoundItem.usuario_id_responsable = ClsVariablesSesion.Instancia.Usuario.id Then
                Cls.Tarea = CType(dgvTareas.CurrentRow.DataBoundItem, tarea)
                Dim modificado As New FrmTarea(ClsVariablesSesion.Instancia, Cls.Tarea, True)
                If modificado.ShowDialog = Windows.Forms.DialogResult.OK Then
                    BuscarTareas()
                End If
            End If
        End If
    End Sub

    Private Sub cmsTareas_Opening(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles cmsTareas.Opening
        If dgvTareas.SelectedRows.Count = 1 Then
            ' The client-management item is enabled only when exactly one row is selected and its
            ' entidad_id is greater than zero.
            btnGestionCliente.Enabled = dgvTareas.CurrentRow.DataBoundItem.entidad_id > 0
        Else
            btnGestionCliente.Enabled = False
        End If
    End Sub

    Protected Overridable Sub btnGestionCliente_Click(sender As Object, e As EventArgs)
        Throw New NotImplementedException("Debe implementarse en el formulario Heredado.")
    End Sub

    Private Sub btnVerDiáologos_Click(sender As Object, e As EventArgs) Handles btnVerDiáologos.Click
        If dgvTareas.CurrentRow IsNot Nothing Then
            Cls.Tarea = CType(dgvTareas.CurrentRow.DataBoundItem, tarea)
            ' Opens the dialogues of the task's communication non-modally, under the same MDI
            ' parent as this form.
            Dim frm As New FrmDialogos(Cls.Tarea.Comunicacion_linea.Comunicacion, True, False)
            frm.MdiParent = Me.MdiParent
            frm.Show()
        End If

    End Sub

End Class
