' Lists tasks in a grid and reloads it on demand. The grid is bound through a BindingSource to a
' SortList wrapped around Cls.lst_Tarea. Load styles the form and saves the grid's default colors,
' sets the state link toggles and fills the category combo. It then runs BuscarTareas and, if a
' task was passed in, UbicarTarea. BuscarTareas takes its rows from one task, from the list given
' to the constructor, or from Cls.CargarTareas with the on-screen filters. DataBindingComplete
' recolors the rows after every rebind, and the edit dialogs trigger a reload when they return OK.
Imports System.ComponentModel
Imports MySql.Data.MySqlClient
Imports modEstilos
Imports modEntities
Imports modReportes
Imports modRecursos
Imports modFunciones

Public Class FrmAdmAlertas
	Private Cls As New ClsTarea
	Private bgstarea As New BindingSource()

	Private _idSucursal As Integer

	''' <summary>
	''' These default cell colors are saved on load and written back to each row in
	''' DataBindingComplete, so highlights from an earlier binding are cleared before new ones are
	''' applied.
	''' </summary>
	Private colFore As Color
	Private colSelFore As Color
	Private colBack As Color
	Private colSelBack As Color
	Private inicio As Boolean = True

	''' <summary>
	''' This task is selected after the first search, but only when its id is greater than zero.
	''' </summary>
	Private objetoAUbicar As tarea
	''' <summary>
	''' When this list is not empty, it replaces the database query on every search except
	''' UbicarTarea's.
	''' </summary>
	Protected ListaTareasAMostrar As New List(Of tarea)

	Public Sub New()
		' Llamada necesaria para el diseñador.
		InitializeComponent()
	End Sub
	Public Sub New(objetoAUbicar As tarea)
		' Llamada necesaria para el diseñador.
		InitializeComponent()
		Me.objetoAUbicar = objetoAUbicar
	End Sub
	Public Sub New(lstTareas As List(Of tarea))
		' Llamada necesaria para el diseñador.
		InitializeComponent()
		Me.ListaTareasAMostrar = lstTareas
	End Sub

	''' <summary>
	''' Runs the load logic without waiting for the Load event; if the form is shown afterwards, the
	''' Load handler runs it again.
	''' </summary>
	Public Sub Iniciar()
		FrmAdministradorTareas_Load(Me, Nothing)
	End Sub

	Private Sub FrmAdministradorTareas_Load(sender As Object, e As EventArgs) Handles MyBase.Load
		ClsEstilo.AplicarEstilo(Me, ClsVariablesSesion.Instancia)
		btnBuscar.Image = My.Resources.Resources.actualizar

		dgvAlertas.AutoGenerateColumns = False
		Me.Text = "TAREAS DE " & ClsVariablesSesion.Instancia.Usuario.ApeyNom.ToUpper

		colFore = dgvAlertas.DefaultCellStyle.ForeColor
		colSelFore = dgvAlertas.DefaultCellStyle.SelectionForeColor
		colBack = dgvAlertas.DefaultCellStyle.BackColor
		colSelBack = dgvAlertas.DefaultCellStyle.SelectionBackColor
		ColAsingado.Visible = False

		' The link labels work as on/off state filters, where a black background means on.
		' Finalizada starts off, and setFormatoLink also keeps Panel1 in step with it.
		setFormatoLink(lklIniciada, True)
		setFormatoLink(lklIniciada, True)
		setFormatoLink(lklProcesando, True)
		setFormatoLink(lklConflicto, True)
		setFormatoLink(lklFinalizada, False)

		Dim todos = New tarea_categoria With {.descripcion = "TODOS"}
		Dim listaTareaCat = New List(Of tarea_categoria)
		listaTareaCat.Add(todos)
		listaTareaCat.AddRange(ClsEnumerados.Instancia.lst_TareaCategoria)

		With cbxAlertaCategoria
			.DisplayMember = "descripcion"
			.ValueMember = "id"
			.DataSource = listaTareaCat
		End With
		splPpal.Panel1Collapsed = True

		GridFinder1.Grilla = dgvAlertas

		BuscarTareas()
		inicio = False
		' This runs after BuscarTareas, so UbicarTarea swaps the loaded list for a grid that shows
		' only this task.
		If Me.objetoAUbicar IsNot Nothing AndAlso Me.objetoAUbicar.id > 0 Then
			UbicarTarea(Me.objetoAUbicar)
		End If

		ColSucursal.Visible = False
	End Sub

	''' <summary>
	''' The caller must pass a non-null list, since entries are appended to it. The list gets
	''' "TODAS" with id 0, followed by the known branches whose id appears in idSucursales.
	''' </summary>
	Private Shared Sub CargarListasSucursales(idSucursales As List(Of Integer), ByRef sucursales As List(Of sucursal))
		sucursales.Add(New sucursal With {.nombre = "TODAS", .id = 0})
		sucursales.AddRange(ClsEnumerados.Instancia.lst_Sucursal.Where(Function(x) idSucursales.Contains(x.id)).ToList)
	End Sub

	''' <summary>
	''' Grouping by sucursal_id yields each branch id once; for example, tasks in branches 3, 3 and
	''' 5 give {3, 5}.
	''' </summary>
	Private Function obtenerIdSucursalesDGV() As List(Of Integer)
		Return Cls.lst_Tarea.GroupBy(Function(x) x.Comunicacion_linea.sucursal_id, Function(x) x, Function(sucursal_id, a) New With {.sucursal_id = sucursal_id, .valores = a}).Select(Function(x) x.sucursal_id).ToList
	End Function

	Private Sub setFormatoLink(ByVal lkl As LinkLabel, visitado As Boolean)
		If visitado Then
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
	''' The filter state is read from the label's color, and any BackColor other than Transparent
	''' counts as on.
	''' </summary>
	Private Function EstaVisitado(lkl As LinkLabel) As Boolean
		If lkl.BackColor = Color.Transparent Then
			Return False
		End If
		Return True
	End Function

	''' <summary>
	''' Source order: an explicit task comes first, then a non-empty ListaTareasAMostrar, then a
	''' database query.
	''' </summary>
	Private Sub BuscarTareas(Optional unaTarea As tarea = Nothing)
		If unaTarea Is Nothing Then
			If ListaTareasAMostrar IsNot Nothing AndAlso ListaTareasAMostrar.Count > 0 Then
				Cls.lst_Tarea = ListaTareasAMostrar
			Else
				' The user id goes only to the argument for whichever radio button is checked, and
				' the other argument gets 0.
				Cls.CargarTareas(EstaVisitado(lklIniciada), EstaVisitado(lklProcesando), EstaVisitado(lklConflicto), EstaVisitado(lklFinalizada), ucFechaAmigable.FechaDesde, ucFechaAmigable.FechaHasta, If(rbtRegistradas.Checked, ClsVariablesSesion.Instancia.Usuario.id, 0), If(rbtAsignadas.Checked, ClsVariablesSesion.Instancia.Usuario.id, 0), CInt(cbxAlertaCategoria.SelectedValue))
			End If
		Else
			Cls.lst_Tarea = New List(Of tarea) From {unaTarea}
		End If

		bgstarea.DataSource = New SortList(Of tarea)(Cls.lst_Tarea)

		descripcionCom.DefaultCellStyle.WrapMode = DataGridViewTriState.True
		dgvAlertas.AutoSizeRowsMode = DataGridViewAutoSizeRowsMode.AllCells
		dgvAlertas.DataSource = bgstarea
		' Showing registered tasks reveals the assignee column, while showing assigned tasks
		' reveals the registrar column.
		ColAsingado.Visible = rbtRegistradas.Checked
		colRegistro.Visible = rbtAsignadas.Checked
	End Sub

	Private Sub lklEstado_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lklFinalizada.LinkClicked, lklProcesando.LinkClicked, lklIniciada.LinkClicked, lklConflicto.LinkClicked
		setFormatoLink(sender, Not EstaVisitado(sender))
	End Sub

	Private Sub btnBuscar_Click(sender As Object, e As EventArgs) Handles btnBuscar.Click
		BuscarTareas()
	End Sub

	Public Sub UbicarTarea(unaTarea As tarea)
		BuscarTareas(unaTarea)
		' All selections are cleared first, so at most the first row whose id matches ends up
		' selected.
		For Each row As DataGridViewRow In dgvAlertas.SelectedRows
			row.Selected = False
		Next
		For Each row As DataGridViewRow In dgvAlertas.Rows
			If CType(row.DataBoundItem, tarea).id = unaTarea.id Then
				row.Selected = True
				Exit For
			End If
		Next
	End Sub

	Private Sub dgvAlertas_DataBindingComplete(sender As Object, e As DataGridViewBindingCompleteEventArgs) Handles dgvAlertas.DataBindingComplete
		Dim fechaHora As DateTime = ClsMain.FechaHora
		For Each r As DataGridViewRow In dgvAlertas.Rows
			r.DefaultCellStyle.ForeColor = colFore
			r.DefaultCellStyle.SelectionForeColor = colSelFore
			r.DefaultCellStyle.BackColor = colBack
			r.DefaultCellStyle.SelectionBackColor = colSelBack

			' A row is painted with lblVencidas' color once its end time is earlier than
			' ClsMain.FechaHora, which is read once per binding; for example, a task ending at
			' 09:00 turns red-marked at 10:00.
			If r.DataBoundItem.fecha_hora_fin < fechaHora Then
				r.DefaultCellStyle.BackColor = lblVencidas.BackColor
			End If

			Dim sucursalColor As Color = CType(r.DataBoundItem, tarea).vSucursal.vColor
			' Both checks test for an empty Color, so a branch without a color falls back to the
			' saved defaults.
			If sucursalColor <> Nothing AndAlso sucursalColor <> New Color Then
				r.Cells(ColSucursal.Index).Style.BackColor = sucursalColor
				r.Cells(ColSucursal.Index).Style.SelectionBackColor = sucursalColor
			Else
				r.Cells(ColSucursal.Index).Style.BackColor = colBack
				r.Cells(ColSucursal.Index).Style.SelectionBackColor = colSelBack
			End If
		Next
		lblCantTareas.Text = $"#{dgvAlertas.Rows.Count()}"
	End Sub

	Private Sub btnNuevaAlerta_Click(sender As Object, e As EventArgs) Handles btnNuevaAlerta.Click
		Dim abmTarea As FrmTarea
		abmTarea = New FrmTarea(True)
		If abmTarea.ShowDialog() = Windows.Forms.DialogResult.OK Then BuscarTareas()
	End Sub

	Private Sub dgvAlertas_CellMouseDoubleClick(sender As Object, e As DataGridViewCellMouseEventArgs) Handles dgvAlertas.CellMouseDoubleClick
		If dgvAlertas.CurrentRow IsNot Nothing Then
			' The edit dialog opens only for the task's responsible user, and double-clicks by
			' anyone else do nothing.
			If dgvAlertas.CurrentRow.DataBoundItem.usuario_id_responsable = ClsVariablesSesion.Instancia.Usuario.id Then
				Cls.Tarea = dgvAlertas.CurrentRow.DataBoundItem
				Dim abmTarea As New FrmTarea(ClsVariablesSesion.Instancia, Cls.Tarea, True)
				If abmTarea.ShowDialog() = Windows.Forms.DialogResult.OK Then BuscarTareas()
			End If
		End If
	End Sub

	Private Sub cmsTareas_Opening(sender As Object, e As CancelEventArgs) Handles cmsTareas.Opening
		If dgvAlertas.SelectedRows.Count = 1 Then
			' The action is enabled only with exactly one row selected and a task whose entidad_id
			' is positive.
			btnGestionCliente.Enabled = dgvAlertas.CurrentRow.DataBoundItem.entidad_id > 0
		Else
			btnGestionCliente.Enabled = False
		End If
	End Sub

	''' <summary>
	''' Derived forms override this to supply the customer-management action.
	''' </summary>
	Protected Overridable Sub btnGestionCliente_Click(sender As Object, e As EventArgs)
		Throw New NotImplementedException("Debe implementarse en el formulario Heredado.")
	End Sub

	Private Sub btnVerDiáologos_Click(sender As Object, e As EventArgs) Handles btnVerDiáologos.Click
		If dgvAlertas.CurrentRow IsNot Nothing Then
			Cls.Tarea = dgvAlertas.CurrentRow.DataBoundItem
			' The dialog is modeless and shares this form's MDI parent, so several can be open at
			' once.
			Dim dialogo As New FrmDialogos(Cls.Tarea.Comunicacion_linea.Comunicacion, True, False) With {
				.MdiParent = Me.MdiParent
			}
			dialogo.Show()

		End If
	End Sub
End Class
