' Lets the user assign questions to surveys and remove them. Three grids are bound through
' BindingSources: the survey list, the questions already linked to the selected survey, and the
' questions still available to it. Selecting a survey fills the other two grids. Add and remove
' tag the survey's link rows through EstadoFila, then persist them inside a transaction that is
' committed or rolled back. The shared Cls object holds the loaded lists, the current survey, the
' working link row and the transaction.
Imports modEntities

Public Class FrmGenerarEncuesta

#Region "Atributos"
    ''' <summary>
    ''' Every handler reads or writes this object: it holds the current survey, the lists of surveys
    ''' and questions, the link row being edited and the open transaction.
    ''' </summary>
    Dim Cls As New ClsEncuesta
    Private encu As New encuesta
    Dim p As Boolean = True
    Private iniciando As Boolean
    Private dt As New DataTable
    Dim bgsEncuestas As New BindingSource()
    Dim bgsEncuestasPregunta As New BindingSource()
    Dim bgsPregunta As New BindingSource
#End Region

#Region "Inicio"
    ''' <summary>
    ''' The session is stored in the shared ClsVariablesSesion.Instancia, which the styling call and
    ''' the admin forms opened later read.
    ''' </summary>
    Public Sub New(ByVal VariableSesion As ClsVariablesSesion)
        InitializeComponent()
        ClsVariablesSesion.Instancia = VariableSesion
    End Sub

    Private Sub FrmGenerarEncuesta_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        modEstilos.ClsEstilo.AplicarEstilo(Me, ClsVariablesSesion.Instancia)
        ' Automatic column generation is turned off so that each grid shows only its
        ' designer-defined columns.
        dgvEncuestas.AutoGenerateColumns = False
        dgvPreguntas.AutoGenerateColumns = False
        dgvEncuestasPreguntas.AutoGenerateColumns = False
        dgvEncuestas.DataSource = bgsEncuestas
        dgvPreguntas.DataSource = bgsPregunta
        dgvEncuestasPreguntas.DataSource = bgsEncuestasPregunta
        ' Questions load before surveys because the survey selection handler filters
        ' Cls.lstPregunta.
        BuscarPreguntas()
        BuscarEncuestas()
    End Sub
#End Region

#Region "Metodos"
#Region "Grilla Principal"
    Private Sub dgvEncuestas_SelectionChanged(sender As Object, e As EventArgs) Handles dgvEncuestas.SelectionChanged
        ' The detail grids fill only when exactly one survey row is selected; zero rows or several
        ' rows clear them.
        If dgvEncuestas.SelectedRows.Count = 1 Then
            Cls.Encuesta = dgvEncuestas.CurrentRow.DataBoundItem
            ' Available questions are those not marked baja whose id is not a pregunta_id in the
            ' survey's links. For example, questions 1, 2 and 3 with a survey linked to 2 leave 1
            ' and 3.
            Dim PreguntasDisponibles = (From p In Cls.lstPregunta Where Not p.baja And Not (From ep As encuesta_pregunta In Cls.Encuesta.lstEncuestaPregunta Select ep.pregunta_id).Contains(p.id)).ToList
            If txtBuscarPreguntas.Text.Length > 0 Then
                ' String.Contains is case-sensitive, so the search text must match the question's
                ' case.
                bgsPregunta.DataSource = (From l In PreguntasDisponibles Where l.pregunta.Contains(txtBuscarPreguntas.Text)).ToList
            Else
                bgsPregunta.DataSource = PreguntasDisponibles
            End If
            ' The grid binds directly to the survey's own list, so rows added to it appear after
            ' the ResetBindings below.
            bgsEncuestasPregunta.DataSource = Cls.Encuesta.lstEncuestaPregunta
            lblEncuestaAsignada.Text = Cls.Encuesta.nombre.ToUpper + " :"
        Else
            Cls.Encuesta = Nothing
            bgsEncuestasPregunta.DataSource = Nothing
            bgsPregunta.DataSource = Nothing
            lblEncuestaAsignada.Text = "(Seleccione una encuesta)"
        End If
        bgsEncuestasPregunta.ResetBindings(False)
        bgsPregunta.ResetBindings(False)
        lbldescripcion.Text = Cls.Encuesta.descripcion
        lblCantidad.Text = dgvEncuestasPreguntas.Rows.Count
    End Sub
#End Region
#Region "Buscar"
    Private Sub BuscarEncuestas()
        Cls.CargarEncuestas()
        bgsEncuestas.DataSource = Cls.FindEncuesta(txtBuscarEncuesta.Text, False)
        bgsEncuestas.ResetBindings(False)
    End Sub

    Private Sub BuscarPreguntas()
        Cls.CargarPreguntas()
        bgsPregunta.DataSource = Cls.FindPregunta(txtBuscarPreguntas.Text, Cls.EncuestaPregunta.Pregunta.baja)
        bgsEncuestas.ResetBindings(False)
    End Sub

    Private Sub BuscarEncuestaPregunta()
        bgsEncuestasPregunta.DataSource = CType(dgvEncuestas.CurrentRow.DataBoundItem, encuesta).lstEncuestaPregunta
        bgsEncuestas.ResetBindings(False)
    End Sub
#End Region
#Region "Eventos de los textBox de Búsqueda"
    Private Sub txtBuscarPreguntas_TextChanged(sender As Object, e As EventArgs) Handles txtBuscarPreguntas.TextChanged
        ' The search reuses the selection handler so that the text filter is applied on top of the
        ' exclusion of already-linked questions.
        dgvEncuestas_SelectionChanged(sender, e)
    End Sub

    Private Sub BuscarEncuesta()
        If Cls.Encuesta.fin > FechaHoy Then
            If txtBuscarEncuesta.Text.Length > 0 Then
                Dim Vigentes = (From en In Cls.lstEncuesta Where en.fin = "1900-01-01" Or en.fin > FechaHoy).ToList
                dgvEncuestas.DataSource = (From en In Vigentes Where en.nombre.Contains(txtBuscarEncuesta.Text)).ToList
            Else
                dgvEncuestas.DataSource = (From en In Cls.lstEncuesta Where en.fin = "1900-01-01" Or en.fin > FechaHoy).ToList
            End If
        Else
            If txtBuscarEncuesta.Text.Length > 0 Then
                Dim Expiradas = (From en In Cls.lstEncuesta Where en.fin <> "1900-01-01" And en.fin <= FechaHoy).ToList
                dgvEncuestas.DataSource = (From en In Expiradas Where en.nombre.Contains(txtBuscarEncuesta.Text)).ToList
            Else
                dgvEncuestas.DataSource = (From en In Cls.lstEncuesta Where en.fin <> "1900-01-01" And en.fin <= FechaHoy).ToList
            End If
        End If
    End Sub

    Private Sub txtBuscarEncuesta_TextChanged(sender As Object, e As EventArgs) Handles txtBuscarEncuesta.TextChanged
        ' Each keystroke reloads the surveys through CargarEncuestas before FindEncuesta filters
        ' them by name.
        BuscarEncuestas()
    End Sub
#End Region
#Region "Botones"
    Private Sub btnAgregarEncuesta_Click(sender As Object, e As EventArgs) Handles btnAgregarEncuesta.Click
        If ValidateChildren() Then
            ' Each selected available question becomes a new link row, tagged "N" and appended to
            ' the current survey's list.
            For Each FilasPreguntas As DataGridViewRow In dgvPreguntas.SelectedRows
                Cls.EncuestaPregunta = Nothing
                With Cls.EncuestaPregunta
                    .EstadoFila = "N"
                    .encuesta_id = Cls.Encuesta.id
                    .Pregunta = FilasPreguntas.DataBoundItem
                    .pregunta_id = .Pregunta.id
                End With
                Cls.Encuesta.lstEncuestaPregunta.Add(Cls.EncuestaPregunta)
            Next
            ' The flag is set only after Commit succeeds, so the refresh and the success message
            ' are skipped when an exception causes a rollback.
            Dim blnGuardado As Boolean = False
            ' IniciarTrn has to run before PersistirEncuestaPreguntas and before gettrn is used to
            ' commit or roll back.
            Cls.IniciarTrn()
            Try
                Cls.PersistirEncuestaPreguntas()
                Cls.gettrn.Commit()
                blnGuardado = True
            Catch ex As Exception
                Cls.gettrn.Rollback()
                MessageBox.Show("Ha ocurrido un error." & vbNewLine & ex.Message)
            End Try
            If blnGuardado Then
                bgsEncuestasPregunta.ResetBindings(False)
                BuscarEncuestas()
                dgvPreguntas.DataSource = bgsPregunta
                bgsPregunta.ResetBindings(False)
                MessageBox.Show("La lista de encuestas se a agregado correctamente", "Encuesta Asignada")
            End If
        End If
    End Sub

    Private Sub btnRemoverEntcuestaPregunta_Click(sender As Object, e As EventArgs) Handles btnRemoverEntcuestaPregunta.Click
        If ValidateChildren() Then
            ' Selected links are not taken out of the list. They are only tagged "D", and the
            ' persist call then handles them together in one transaction.
            For Each FilasE As DataGridViewRow In dgvEncuestasPreguntas.SelectedRows
                Cls.EncuestaPregunta = FilasE.DataBoundItem
                Cls.EncuestaPregunta.EstadoFila = "D"
            Next
            Dim blnGuardado As Boolean = False
            Cls.IniciarTrn()
            Try
                Cls.PersistirEncuestaPreguntas()
                Cls.gettrn.Commit()
                blnGuardado = True
            Catch ex As Exception
                Cls.gettrn.Rollback()
                MessageBox.Show("Ha ocurrido un error." & vbNewLine & ex.Message)
            End Try
            If blnGuardado Then
                BuscarEncuestas()
                MessageBox.Show("pregunta eliminada correctamente", "Pregunta Eliminada")
            End If
        End If
    End Sub

    Private Sub lnkAdminEncuestas_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lnkAdminEncuestas.LinkClicked
        ' The admin form opens modally. It is disposed after it closes, and the surveys are
        ' reloaded so that edits made there appear here.
        Dim frm As New FrmEncuesta(ClsVariablesSesion.Instancia)
        frm.ShowDialog()
        frm.Dispose()
        BuscarEncuestas()
    End Sub

    Private Sub lnkAdminPreguntas_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lnkAdminPreguntas.LinkClicked
        ' After the question admin form closes, BuscarPreguntas reloads Cls.lstPregunta, which the
        ' available-question filter reads.
        Dim frm As New FrmPregunta(ClsVariablesSesion.Instancia)
        frm.ShowDialog()
        frm.Dispose()
        BuscarPreguntas()
    End Sub
#End Region

#End Region
End Class
