Imports modEntities
Imports modEstilos

Public Class FrmPregunta

#Region "Declaraciones"
    Private cls As New ClsPregunta


    'BindingSource
    Private BindingPregunta As New BindingSource
#End Region

#Region "Constructor"

    Public Sub New(VariableSesion As ClsVariablesSesion)

        ' Llamada necesaria para el diseñador.
        InitializeComponent()

        ' Agregue cualquier inicialización después de la llamada a InitializeComponent().
        ClsVariablesSesion.Instancia = VariableSesion

    End Sub

#End Region

#Region "Metodos"
    ''' <summary>
    ''' cerrarTodo: Metodo que segun recibe si true o false habilita o desabilita los elementos pasados por parametros (habilitar = false)
    ''' </summary>
    ''' <param name="valor"></param>
    Private Sub cerrarTodo(ByVal valor As Boolean)
        ' True puts the form in browse mode (grid, New, Modify). False puts it in edit mode
        ' (panel, Save, Cancel).
        btnGuardar.Enabled = Not valor
        btnCancelar.Enabled = Not valor
        dgvPregunta.Enabled = valor
        btnModificar.Enabled = valor
        btnNuevo.Enabled = valor
        Panel1.Enabled = Not valor
        ' This clears any error left from a rejected save so it does not show in browse mode.
        Me.ErrorProvider1.SetError(txtPregunta, "")
    End Sub


#End Region

#Region "Eventos"

    '---------------------Eventos del Boton Modificar---------------------
    '
    'Evento click del boton Modificar
    Private Sub btnModificar_Click(sender As Object, e As EventArgs) Handles btnModificar.Click
        ' Marks the selected question for update ("U") rather than as new ("N") before the panel
        ' opens.
        cls.Pregunta.EstadoFila = "U"c
        cerrarTodo(False)
    End Sub
    '------------------------Eventos del Boton Nuevo----------------------
    '
    'Evento Click del boton Nuevo
    Private Sub btnNuevo_Click(sender As Object, e As EventArgs) Handles btnNuevo.Click
        'Limpiamos los controles
        NUDnumeroP.Value = 1
        txtPregunta.Text = ""
        chkObsrvacion.Checked = False
        chkBaja.Checked = False
        cbxTipo.Text = ""

        'Instanciamos una nueva cls y modificamos su propieda en estado fila
        cls.Pregunta = Nothing
        ' Reading cls.Pregunta right after assigning Nothing must return an object, or this line
        ' throws.
        cls.Pregunta.EstadoFila = "N"c

        'Habilitamos los controles
        cerrarTodo(False)
    End Sub
    '--------------------Eventos del Boton Guardar-------------------------
    '
    'Evento click del boton guardar
    Private Sub btnGuardar_Click(sender As Object, e As EventArgs) Handles btnGuardar.Click
        ' This runs txtPregunta_Validating. Empty text cancels it, so nothing is saved and the
        ' panel stays in edit mode.
        If ValidateChildren() Then
            Try
                With cls.Pregunta
                    .pregunta = txtPregunta.Text
                    ' This stores the combo's displayed text, not its SelectedValue id.
                    .tipo = cbxTipo.Text
                    .observacion = chkObsrvacion.Checked
                    .baja = chkBaja.Checked
                End With

                ' Errors are only shown, not rethrown. When saving fails the form stays in edit
                ' mode with the typed values.
                cls.PersistirPregunta()

            Catch ex As Exception
                MessageBox.Show(ex.Message)
                Exit Sub
            End Try

            'Recargo todo el dgvPregunta
            btnBuscar_Click(sender, e)

            'Deshabilitamos los controles
            cerrarTodo(True)
        End If
    End Sub
    '-------------------Evento Load del Formulario---------------------------
    '
    'Evento Load del Formulario
    Private Sub FrmPregunta_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        'Aplicamos estilos
        ClsEstilo.AplicarEstilo(Me, ClsVariablesSesion.Instancia)

        'Especificamos que el DataGridView no va a autogenerar las columnas a traves del DataSource
        dgvPregunta.AutoGenerateColumns = False

        'Seteamos las propiedades del ComboBox
        With cbxTipo
            ' The members are set before DataSource so the first binding already shows "tipo".
            .ValueMember = "id"
            .DisplayMember = "tipo"
            .DataSource = ClsEnumerados.Instancia.lstTipoPregunta
        End With

        'Cargamos el DataGridView
        btnBuscar_Click(sender, e)

        'Seteamos el origen de datos del Grilla
        dgvPregunta.DataSource = BindingPregunta

        'Deshabilitamos los controles
        cerrarTodo(True)

        'Seteamos el foco
        txtBuscar.Control.Select()

        'Sincronizamos los BindingSource
        BindingPregunta.ResetBindings(False)
    End Sub
    '------------------Eventos del boton Buscar-------------------
    '
    'Evento click del boton buscar
    Private Sub btnBuscar_Click(sender As Object, e As EventArgs) Handles btnBuscar.Click

        'Seteamos el BindingPregunta con los datos de la base

        'Seteamos el BindingPregunta.DataSource con los datos de la base de datos segun el paremtro
        BindingPregunta.DataSource = cls.FindPregunta(txtBuscar.Text, chkVerBajas.Checked)

        'Sincronizamos el BindingSource
        BindingPregunta.ResetBindings(False)
    End Sub
    '-----------------Evento clic del boton Modificar----------------------
    '
    'Evento Click del boton Modificar
    Private Sub btnModificar_Click_1(sender As Object, e As EventArgs) Handles btnModificar.Click
        cls.Pregunta.EstadoFila = "U"c
        cerrarTodo(False)
    End Sub

    '----------------------Evento SelectionChanremd del DataGriedView----------------
    '
    'Evento SelectionChanged del DataGridView
    Private Sub dgvPregunta_SelectionChanged(sender As Object, e As EventArgs) Handles dgvPregunta.SelectionChanged
        ' SelectionChanged also fires while the grid is rebound or emptied, and this guard skips
        ' those calls.
        If dgvPregunta.SelectedRows.Count > 0 Then
            ' The grid is bound to BindingPregunta, so its Position follows the selected row.
            ' DirectCast throws if the list holds anything but pregunta objects.
            cls.Pregunta = DirectCast(BindingPregunta(BindingPregunta.Position), pregunta)
            ' NUDnumeroP accepts 1 to Integer.MaxValue (designer minimum and maximum), so every id
            ' fits.
            NUDnumeroP.Value = cls.Pregunta.id
            txtPregunta.Text = cls.Pregunta.pregunta
            chkObsrvacion.Checked = cls.Pregunta.observacion
            chkBaja.Checked = cls.Pregunta.baja
        End If
    End Sub

    '---------------------Evento click del btnCancelar-----------------
    '
    'Evento click del boton cancelar
    Private Sub btnCancelar_Click(sender As Object, e As EventArgs) Handles btnCancelar.Click

        'Habilitamos todos los objetos
        cerrarTodo(True)

        'Si hubiera un registro para mostrar
        If dgvPregunta.RowCount > 0 Then

            'Volvemos la fila al origen
            dgvPregunta_SelectionChanged(Nothing, Nothing)
        End If
    End Sub
    '-----------------------Evento CheckChaned del check chkVerBajas-------------
    '
    'Evento CheckedChanged delc checl chkVerBajas
    Private Sub chkVerBajas_CheckedChanged(sender As Object, e As EventArgs) Handles chkVerBajas.CheckedChanged
        ' Toggling re-queries the list using the current search text.
        btnBuscar_Click(sender, e)
    End Sub

    Private Sub NUDnumeroP_ValueChanged(sender As Object, e As EventArgs) Handles NUDnumeroP.ValueChanged

    End Sub

    Private Sub txtPregunta_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles txtPregunta.Validating
        ' Only empty text is rejected, so spaces alone pass.
        If txtPregunta.Text.Length = 0 Then
            Me.ErrorProvider1.SetError(txtPregunta, "por favor ingrese la pregunta")
            e.Cancel = True
        Else
            Me.ErrorProvider1.SetError(txtPregunta, Nothing)
        End If
    End Sub
#End Region

    Private Sub cerrar()
        Close()
    End Sub

End Class
