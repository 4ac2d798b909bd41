Imports System.ComponentModel
Imports modEntities
Imports modEstilos

''' <summary>
''' Formulario para realizar el mantenimiento de la encuesta
''' </summary>
Public Class FrmEncuesta
    Public Property Caller As IEncuesta

    Private cls As New ClsEncuesta
    Private BindingEncuesta As New BindingSource

    Private encu As New encuesta
    ''' <summary>
    ''' constructor del form que requiere el id del usuario que ingreso al sistema
    ''' </summary>
    ''' <param name="VariableSesion">id del usuario que habrio la sesion</param>
    Public Sub New(VariableSesion As ClsVariablesSesion)

        ' Llamada necesaria para el diseñador.
        InitializeComponent()

        ' Agregue cualquier inicialización después de la llamada a InitializeComponent().
        ClsVariablesSesion.Instancia = VariableSesion
    End Sub
    ''' <summary>
    ''' funcion para habilitar o deshabilitar controles
    ''' </summary>
    ''' <param name="valor">valor boolean para habilitar o deshabilitar</param>
    Private Sub cerrarTodo(ByVal valor As Boolean)
        ' True puts the form in browse mode, with the grid and Nuevo/Modificar/Eliminar usable.
        ' False puts it in edit mode, with only the data panel, Guardar and Cancelar usable. Both
        ' modes clear the name error.
        btnGuardar.Enabled = Not valor
        btnCancelar.Enabled = Not valor
        dgvEncuestas.Enabled = valor
        btnEliminar.Enabled = valor
        btnModificar.Enabled = valor
        btnNuevo.Enabled = valor
        Panel1.Enabled = Not valor
        ErrorProvider1.SetError(txtNombre, "")
    End Sub
    ''' <summary>
    ''' permite buscar una encuesta con el filtro elegido por el usuario
    ''' </summary>
    ''' <param name="sender">objeto que llama el evento</param>
    ''' <param name="e">parametros adicionales</param>
    Private Sub btnBuscar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBuscar.Click
        cls.CargarEncuestas()
        Dim Lista As List(Of encuesta)

        If Not cbxBajas.Checked Then
            If txtBuscar.Text.Length > 0 Then
                ' A survey counts as open when its end date is 1900-01-01 or later than
                ' ClsMain.FechaHoy. Checking Baja shows exactly the complement of this set.
                Lista = cls.lstEncuesta.Where(Function(en) ((en.fin = CDate("1900-01-01")) Or en.fin > ClsMain.FechaHoy)).ToList

                ' String.Contains is case-sensitive, so "enc" does not match "Encuesta".
                dgvEncuestas.DataSource = Lista.Where(Function(en) en.nombre.Contains(txtBuscar.Text)).ToList
            Else
                dgvEncuestas.DataSource = cls.lstEncuesta.Where(Function(en) ((en.fin = CDate("1900-01-01")) Or en.fin > ClsMain.FechaHoy)).ToList
            End If
        Else
            If txtBuscar.Text.Length > 0 Then
                Lista = cls.lstEncuesta.Where(Function(en) ((en.fin <> CDate("1900-01-01")) And en.fin <= ClsMain.FechaHoy)).ToList
                dgvEncuestas.DataSource = Lista.Where(Function(en) en.nombre.Contains(txtBuscar.Text)).ToList
            Else
                dgvEncuestas.DataSource = cls.lstEncuesta.Where(Function(en) ((en.fin <> CDate("1900-01-01")) And en.fin <= ClsMain.FechaHoy)).ToList
            End If
        End If

    End Sub
    ''' <summary>
    '''  Cambia el estado de la entidad a editar para posteriormente actualizar el registro
    ''' </summary>
    ''' <param name="sender">objeto que llama el evento</param>
    ''' <param name="e">parametros adicionales</param>
    Private Sub btnModificar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnModificar.Click
        ' The selected survey is marked "U" before editing starts, and Guardar later persists it
        ' with that mark.
        cls.Encuesta.EstadoFila = "U"c
        cerrarTodo(False)
    End Sub
    ''' <summary>
    ''' Cambia el estado de la entidad a editar para posteriormente insertar
    ''' </summary>
    ''' <param name="sender">objeto que llama el evento</param>
    ''' <param name="e">parametros adicionales</param>
    Private Sub btnNuevo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNuevo.Click
        txtNombre.Text = ""
        cls.Encuesta = Nothing
        cls.Encuesta.EstadoFila = "N"c
        cerrarTodo(False)
    End Sub
    ''' <summary>
    ''' permite eliminar un registro
    ''' </summary>
    ''' <param name="sender">objeto que llama el evento</param>
    ''' <param name="e">parametros adicionales</param>
    Private Sub btnEliminar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEliminar.Click
        ' The name in the prompt comes from cls.Encuesta as last set by the selection handler. The
        ' row itself is only read after the user confirms.
        If dgvEncuestas.SelectedRows.Count > 0 AndAlso MessageBox.Show("¿Esta seguro que desea eliminar esta encuesta " & cls.Encuesta.nombre & "?", "Atencion", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
            cls.Encuesta = dgvEncuestas.CurrentRow.DataBoundItem
            cls.Encuesta.EstadoFila = "D"c

            Try
                cls.PersistirEncuesta()
                BindingEncuesta.ResetBindings(False)
                ' The list is reloaded so the deleted survey disappears from the grid.
                btnBuscar_Click(Nothing, Nothing)
                MessageBox.Show("la operación se realizó con exito.", "Encuesta", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Catch ex As Exception
                MessageBox.Show(ex.ToString)
            End Try
        End If
    End Sub
    ''' <summary>
    ''' Cancelar una operacion y cierra todos los controles 
    ''' </summary>
    ''' <param name="sender">objeto que llama el evento</param>
    ''' <param name="e">parametros adicionales</param>
    Private Sub btnCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancelar.Click
        cerrarTodo(True)
        ' The list is reloaded only when the grid already has rows.
        If dgvEncuestas.RowCount > 0 Then
            btnBuscar_Click(Nothing, Nothing)
        End If
    End Sub

    Private Sub FrmEncuesta_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ClsEstilo.AplicarEstilo(Me, ClsVariablesSesion.Instancia)

        ' With column generation off, the grid shows only the designer columns, matched through
        ' their DataPropertyName values.
        dgvEncuestas.AutoGenerateColumns = False
        gbxDatos.Enabled = True
        BindingEncuesta.DataSource = cls.FindEncuesta(txtBuscar.Text, cbxBajas.Checked)
        dgvEncuestas.DataSource = BindingEncuesta
        ' This assigns a filtered list as the grid's DataSource, replacing the BindingEncuesta
        ' assigned just above.
        btnBuscar_Click(sender, e)
        cerrarTodo(True)
        BindingEncuesta.ResetBindings(False)

    End Sub

    ''' <summary>
    ''' This method also handles btnBuscar.Click, so a button click runs both handlers. Direct calls
    ''' to btnBuscar_Click run only the filtering handler.
    ''' </summary>
    Private Sub btnBuscar_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBuscar.Click
        If Not txtBuscar.Text = "" Then

            BindingEncuesta.DataSource = cls.FindEncuesta(txtBuscar.Text, cbxBajas.Checked)

        Else
            BindingEncuesta.DataSource = cls.lstEncuesta
        End If
        BindingEncuesta.ResetBindings(False)
    End Sub

    Private Sub txtNombre_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtNombre.Validating
        ' Only an empty string fails here, so a name of just spaces passes.
        If txtNombre.Text.Length = 0 Then
            ErrorProvider1.SetError(txtNombre, "por favor ingrese el nombre")
            e.Cancel = True
            Exit Sub
        End If
        ErrorProvider1.SetError(txtNombre, Nothing)

    End Sub

    Private Sub dtpInicio_Validating(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles dtpInicio.Validating
        ' The comparison is strict, so equal start and end dates are accepted.
        If dtpInicio.Value > dtpFin.Value Then
            ErrorProvider1.SetError(dtpInicio, "la fecha de inicio debe ser menor que la fecha de fin")
            e.Cancel = True
            Exit Sub
        End If
        ErrorProvider1.SetError(dtpInicio, Nothing)
    End Sub
    ''' <summary>
    ''' rutina para guardar una encuesta
    ''' </summary>
    ''' <param name="sender">objeto que llama el evento</param>
    ''' <param name="e">parametros adicionales</param>
    Private Sub btnGuardar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGuardar.Click
        ' ValidateChildren runs the Validating handlers of txtNombre and dtpInicio. If either one
        ' cancels, nothing is copied or persisted and the form stays in edit mode.
        If Me.ValidateChildren = True Then
            Try
                With cls.Encuesta
                    .nombre = txtNombre.Text
                    .inicio = dtpInicio.Value
                    .fin = dtpFin.Value
                    .descripcion = txtDescripcion.Text
                End With
                cls.PersistirEncuesta()
                ' The list is reloaded and the form returns to browse mode only after
                ' PersistirEncuesta returns. If it throws, the form stays in edit mode with the
                ' typed values.
                btnBuscar_Click(sender, e)
                cerrarTodo(True)
            Catch ex As Exception
                MessageBox.Show(ex.Message)
            End Try
        End If
    End Sub

    Private Sub cbxBajas_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbxBajas.CheckedChanged
        ' Toggling Baja reapplies the open/closed filter at once.
        btnBuscar_Click(sender, e)
    End Sub
    ''' <summary>
    '''  permite seleccionar un fila del grid
    ''' </summary>
    ''' <param name="sender">objeto que llama el evento</param>
    ''' <param name="e">parametros adicionales</param>
    Private Sub dgvEncuestas_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvEncuestas.SelectionChanged
        If dgvEncuestas.SelectedRows.Count > 0 Then
            cls.Encuesta = dgvEncuestas.CurrentRow.DataBoundItem
            txtNombre.Text = cls.Encuesta.nombre
            dtpInicio.Text = cls.Encuesta.inicio
            dtpFin.Text = cls.Encuesta.fin
            txtDescripcion.Text = cls.Encuesta.descripcion
        End If
    End Sub

    Private Sub dgvEncuestas_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvEncuestas.CellDoubleClick

    End Sub

    Private Sub FrmEncuesta_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed

    End Sub

    Private Sub btnCerrar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub
End Class
