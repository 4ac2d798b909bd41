Imports modEntities
Imports modEstilos.ClsEstilo

''' <summary>
''' Screen where staff pick one survey and answer all its questions for the entity passed to the
''' constructor. The answer controls are built at run time inside Panel1.
''' </summary>
Public Class Form2
    Private Cls As New ClsEncuesta  'clase para acceder a clase  base.que tiene 1:m
    Private cls1 As New ClsPregunta 'clase para acceder a clase  base.que tiene 1:m
    Private clsRespuesta As New ClsEncuestaRespuesta 'clase para acceder a clase  base.que tiene 1:m
    Dim cls3 As New ClsEncuesta_Pregunta
    Dim bindingEncuestas As New BindingSource
    Dim enlaceencupreg As New BindingSource
    Dim enlacepregunta As New BindingSource
    Dim nroPregunta As Integer
    Private Lba, lba1 As Label
    Private Txt, TxtObservacion As TextBox
    Private NUMERO As NumericUpDown
    Private eval As ComboBox
    Private chxObser, chxObser1 As CheckBox
    Private comentario, valor, puntuacion As Boolean
    ''' <summary>
    ''' Replaces the shared session instance and fixes the entity whose answers are saved. Both must
    ''' be set before Load runs.
    ''' </summary>
    Public Sub New(ClsVarS As ClsVariablesSesion, Enti As entidad)

        ' Llamada necesaria para el diseñador.
        InitializeComponent()
        ClsVariablesSesion.Instancia = ClsVarS
        Cls.Entidad = Enti
        Cls.EncuestaRespuesta.Entidad = Enti
        ' Agregue cualquier inicialización después de la llamada a InitializeComponent().

    End Sub

    Private Sub Form2_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        AplicarEstilo(Me, ClsVariablesSesion.Instancia)
        Me.Text = "Encuesta a " & Cls.EncuestaRespuesta.Entidad.ApeyNom
        Me.StartPosition = FormStartPosition.CenterScreen
        Cls.CargarEncuestas()
        With ComboBox1
            .ValueMember = "id"
            .DisplayMember = "nombre"
            ' Setting DataSource after ValueMember and DisplayMember fills the list, which raises
            ' SelectedIndexChanged, so the first survey's questions are drawn during Load.
            .DataSource = Cls.FindEncuesta(ComboBox1.Text)
        End With
        ' Saving stays off until "Completar Encuesta" enables the answer controls.
        btnGuardar.Enabled = False
    End Sub

    Private Sub ComboBox1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox1.SelectedIndexChanged


        ' Numbering restarts on every rebuild, so the first question of each survey is shown as
        ' "1)".
        nroPregunta = 0
        ' verificar si el combobox no esta con ningun dato

        If ComboBox1.SelectedItem IsNot Nothing Then
            Cls.EncuestaRespuesta.Encuesta = ComboBox1.SelectedItem ' carga la variable de de encuesta respuesta de la clase encuestaRespuesta
            With Cls.EncuestaRespuesta.Encuesta
                lblTituloEncuesta.Text = .nombre.ToUpper
                lblTituloEncuesta.BorderStyle = BorderStyle.FixedSingle
                lblDescripcion.Text = .descripcion
                lblDescripcion.BorderStyle = BorderStyle.FixedSingle
            End With
        Else 'ComboBox se encuentra sin opción seleccionada


            lblTituloEncuesta.Text = "(Seleccione una encuesta)"

            lblDescripcion.Text = ""

        End If
        ' The old questions' controls are disposed, not only removed, so their handles are released.
        For Each viejo In Panel1.Controls.Cast(Of Control).ToList
            viejo.Dispose()
        Next
        Panel1.Controls.Clear()
        Dim encuestaSel As encuesta
        Dim espacio As Integer
        If ComboBox1.SelectedItem IsNot Nothing Then

            encuestaSel = ComboBox1.SelectedItem
            'se carga la clase que tiene 1:m
            For Each r As encuesta_pregunta In encuestaSel.lstEncuestaPregunta
                nroPregunta = nroPregunta + 1 ' esto se usa para poner el numero de cada pregunta
                ' crear label de la pregunta
                Lba = New Label
                With Lba
                    .Name = "lbaPregunta" & r.encuesta_id & r.pregunta_id
                    .Text = r.Pregunta.pregunta.ToUpper ' desgloza y agrega la pregunta.
                    .Font = New Font(Lba.Font, FontStyle.Bold) ' letra de la pregunta en negrita
                    .Tag = r.Pregunta
                    .ForeColor = Color.Black ' color de la pregunta color Negro
                    .AutoSize = True  ' Auto tamaño
                    ' Each question takes a 40 px row. The label sits at 60 + espacio, and its
                    ' input, placed after espacio grows, sits at 35 + espacio. First question:
                    ' label at y=60, input at y=75. Second question: label at y=100, input at
                    ' y=115.
                    .Location = New Point(63, 60 + espacio) 'Posición dentro del panel
                    .Size = New Size(39, 13) ' Tamaño
                    ' Every generated control starts disabled. habilitar_panel switches them all
                    ' at once.
                    .Enabled = False 'Importante, pues comenzamos con el panel deshabilitado.
                End With

                clsRespuesta.EncuestaRespuesta.pregunta_id = r.pregunta_id ' guarda el id de la pregunta para usar despues


                Panel1.Controls.Add(Lba)

                ' crear label de numero de pregunta
                lba1 = New Label
                With lba1
                    .Name = "lbaPregunta" & r.encuesta_id & r.pregunta_id
                    .Text = nroPregunta & ")" ' asigna el numero de la pregunta a la etiqueta
                    .Font = New Font(lba1.Font, FontStyle.Bold) 'letra de la pregunta en negrita
                    .ForeColor = Color.Black ' color de la pregunta color Negro
                    .Tag = r.Pregunta 'guarda en el tag los datos de pregunta
                    .AutoSize = True 'ancho automatico
                    .Location = New Point(22, 60 + espacio) ' localizacion dentro del panel
                    .Size = New Size(39, 13) 'asigna tamaño
                    .Enabled = False ' control deshabilitado
                End With

                clsRespuesta.EncuestaRespuesta.pregunta_id = r.pregunta_id ' guarda el id de la pregunta para usar despues

                espacio = espacio + 40 'asigna una separacion entre cada pregunta

                Panel1.Controls.Add(lba1) 'agrega el numero de la pregunta al panel

                'verifica si el tipo de pregunta es comentario

                If r.Pregunta.tipo = "COMENTARIO" Then

                    'emepezamos creando un text box por cada pregunta de tipo comentario

                    Txt = New TextBox

                    With Txt
                        ' btnGuardar_Click finds answers by the "txtPregunta" prefix, so renaming
                        ' this breaks saving.
                        .Name = "txtPregunta" & r.encuesta_id & r.pregunta_id 'asingamos nombre dentro del control
                        .Tag = r.Pregunta 'almacenamos los datos de la pregunta
                        .Location = New Point(63, 35 + espacio) 'ubicacion dentro del panel
                        .Size = New Size(230, 13) ' asignamos tamaño
                        .Enabled = False 'el texto esta deshabilitado
                        ' Only the answer box gets the Validating handler. The remarks box below
                        ' can be left empty.
                        AddHandler .Validating, AddressOf Control_Validating
                    End With

                    Panel1.Controls.Add(Txt) ' agregamos el texto dentro del panel

                    'verificamos si necesita colocar una observacion
                    If r.Pregunta.observacion = True Then 'verifica que si lleva observacion en el texto

                        'comenzamos creando una etiqueta para colocar la observacion
                        lba1 = New Label

                        With lba1
                            .Name = "observacion1" & r.encuesta_id & r.pregunta_id ' dar nombre al control
                            .Text = "observacion" 'dar el texto al control
                            .ForeColor = Color.Black 'color de la letra
                            .AutoSize = True ' dar tamaño automatico
                            .Location = New Point(300, 35 + espacio) ' localizacion del control
                            .Enabled = False 'control deshabilitado
                        End With
                        Panel1.Controls.Add(lba1) 'agregamos la etiqueta al panel
                        'creamos el txtbox para colocar la observacion
                        TxtObservacion = New TextBox
                        With TxtObservacion
                            ' btnGuardar_Click finds remarks by "txtObservacion" plus both ids, so
                            ' this name must match that lookup.
                            .Name = "txtObservacion" & r.encuesta_id & r.pregunta_id 'dar nombre al control
                            .Tag = r.Pregunta 'asingamos data a la pregunta
                            .Location = New Point(370, 35 + espacio) ' ubicacion del control
                            .Size = New Size(170, 13) ' asignamos tamaño
                            .Enabled = False 'bloqueamos el control
                        End With

                        Panel1.Controls.Add(TxtObservacion) ' agregamos el control al panel
                    End If
                End If

                'realizaremos lo mismo para el control de valoraciones

                If r.Pregunta.tipo = "VALORACION" Then ' verifica si el tipo de pregunta es VALORACION

                    NUMERO = New NumericUpDown
                    ' creamos la valoracion mediante el control numeric updown
                    With NUMERO
                        ' btnGuardar_Click finds ratings by the "nudPregunta" prefix.
                        .Name = "nudPregunta" & r.encuesta_id & r.pregunta_id ' damos el nombre del control
                        .Tag = r.Pregunta ' damos la informacion que contendra el control
                        ' Minimum stays at its default of 0, giving a 0–10 scale that starts at
                        ' 10. A rating always has a value, so it has no Validating handler.
                        .Maximum = 10  ' dar el maximo nivel de los puntos de la escala
                        .Value = 10 ' dar el nivel actual de la escala
                        .Location = New Point(63, 35 + espacio) ' dar ubicacion del control
                        .Size = New Size(39, 13) ' dar tamaño del control
                        .Enabled = False ' bloquear control
                    End With

                    Panel1.Controls.Add(NUMERO) 'agregamos el control al panel

                    If r.Pregunta.observacion = True Then 'verificams si lleva observacion

                        lba1 = New Label ' si lleva observacion creamos la etiqueta que llevara la observacion
                        With lba1
                            .Name = "observacion2" & r.encuesta_id & r.pregunta_id 'dar nombre de la etiqqueta
                            .Text = "observación" ' dar texto dentro de la etiqueta
                            .AutoSize = True ' ancho automatico de la etiqueta
                            .Enabled = False ' bloqueamos el control
                            .Location = New Point(110, 35 + espacio) 'ubicamos el control dentro del panel
                            .ForeColor = Color.Black 'damos color al texto
                        End With
                        Panel1.Controls.Add(lba1) 'agregamos la etiqueta al panel

                        TxtObservacion = New TextBox ' creamos el txtbox de la observacion
                        With TxtObservacion
                            .Name = "txtObservacion" & r.encuesta_id & r.pregunta_id ' damos nombre al control
                            .Tag = r.Pregunta ' asignamos informacion al textbox
                            .Location = New Point(190, 35 + espacio) 'localizamos el textbox
                            .Size = New Size(350, 13) 'dimencionamos el textbox
                            .Enabled = False 'bloqueamos el textbox
                        End With
                        Panel1.Controls.Add(TxtObservacion) ' agrgamos el textbox al panel
                    End If
                End If

                'haremos la validacion para las preguntas de tipo si y no

                If r.Pregunta.tipo = "SI/NO" Then

                    eval = New ComboBox ' creamos el combobox
                    With eval
                        .Items.Add("SI") ' dato para meter dentro del tipo si/no
                        .Items.Add("NO") '' dato para meter dentro del tipo si/no
                        .Items.Add("NO SABE") '' dato para meter dentro del tipo si/no
                        ' btnGuardar_Click finds yes/no answers by the "cbxEval" prefix.
                        .Name = "cbxEval" & r.encuesta_id & r.pregunta_id 'asignamos nombre del control
                        .Tag = r.Pregunta 'asignamos la informacion del control
                        .Location = New Point(63, 35 + espacio) 'localizamos el comobox
                        .Size = New Size(39, 13) ' dimencionamos el control
                        .Enabled = False ' bloqueamos el control
                        ' Validation requires a selected item, so text that does not select one of
                        ' the three options is rejected.
                        AddHandler .Validating, AddressOf Control_Validating
                    End With

                    Panel1.Controls.Add(eval) ' agregamos el combobox al panel

                End If

            Next

        End If

    End Sub

    Private Sub btnEditar_Click(sender As Object, e As EventArgs) Handles btnEditar.Click
        ' The button text doubles as the mode flag. Changing the caption so it no longer contains
        ' "completar" breaks the toggle.
        If btnEditar.Text.ToLower.Contains("completar") = True Then
            'Completar infrmacion
            'la opción Editar puede elegirse desde el punto donde podemos ver el contenido
            'de la base de datos, es decir, no desde la pantalla de alta.

            habilitar_panel(True) 'Habilitamos el contenedor que tiene la información correspondiente.
            btnEditar.Text = "Descartar"
            btnGuardar.Enabled = True
            ' The survey choice is locked while answering, so the controls being filled always
            ' belong to the selected survey.
            ComboBox1.Enabled = False
            'Descartamos la edición
            'La opción Descartar puede elegirse luego de comenzar a editar.
        Else
            'Descartar
            habilitar_panel(False) 'Nuevamente limpiamos y bloqueamos el panel con la información.
            btnEditar.Text = "Completar Encuesta"
            btnGuardar.Enabled = False
            ' Rebuilding the panel throws away everything typed. The new controls come back
            ' disabled.
            ComboBox1_SelectedIndexChanged(sender, e)
            ComboBox1.Enabled = True
        End If

    End Sub
    ''' <summary>
    ''' Sets every control in the panel, labels included, to the given state.
    ''' </summary>
    Private Sub habilitar_panel(ByVal flag As Boolean)
        'Esta es una función que habilita o deshabilita los controles del panel según el parámetro "flag".
        For Each c As Control In Panel1.Controls
            c.Enabled = flag
        Next
    End Sub
    ''' <summary>
    ''' Shared check for generated text and combo answers. A blank text box, or a combo with no
    ''' selected item, gets an error mark and cancels validation. Because AutoValidate is
    ''' EnableAllowFocusChange, focus can still move on, but ValidateChildren returns False. A valid
    ''' value clears the mark.
    ''' </summary>
    Private Sub Control_Validating(ByVal sender As Object,
                                ByVal e As System.ComponentModel.CancelEventArgs)
        If TypeOf sender Is ComboBox Then
            If CType(sender, ComboBox).SelectedItem Is Nothing Then
                ErrorProvider1.SetError(sender, "Indique el dato")
                e.Cancel = True
                Exit Sub
            End If
        ElseIf TypeOf sender Is TextBox Then
            If CType(sender, TextBox).Text.Trim.Length = 0 Then
                ErrorProvider1.SetError(sender, "Indique el dato")
                e.Cancel = True
                Exit Sub
            End If
        End If
        ErrorProvider1.SetError(sender, Nothing)
    End Sub

    Private Sub btnSalir_Click(sender As Object, e As EventArgs) Handles btnSalir.Click
        Me.Close()
    End Sub

    Private Sub btnGuardar_Click(sender As Object, e As EventArgs) Handles btnGuardar.Click
        ' ValidateChildren runs Control_Validating on every answer control, so one blank answer
        ' stops the save.
        If Me.ValidateChildren = True AndAlso ComboBox1.SelectedItem IsNot Nothing Then
            Dim encuestaSel = CType(ComboBox1.SelectedItem, encuesta)
            Cls.lstEncuestaRespuesta = Nothing ' para verificar que si esta vacio cree una lista de reputaciones
            If Me.ValidateChildren Then ' verifica si todos los datos del formulario estan bien , si es asi ejecuta el comando despues de then
                'Verificar la información ingresada por el usuario
                Cls.IniciarTrn()
                Try
                    ' Creamos una nueva encuesta_ respuesta, la cargamos con la información ingresadapor el usuario.

                    Dim dtTime = ClsMain.FechaHora
                    ' Each answer control is matched by its name prefix and becomes one
                    ' encuesta_respuesta. Labels and remarks boxes match no prefix, so their np is
                    ' simply dropped.
                    For Each ctrl In Panel1.Controls
                        Dim np As New encuesta_respuesta
                        If ctrl.Name.Contains("txtPregunta") = True Then 'se encarga de obtener la informacion de la pregunta para despues ponerla en el metodo persistir
                            np.Pregunta = ctrl.tag
                            np.pregunta_id = np.Pregunta.id
                            ' encuesta_id comes from the chosen survey. The remarks lookup below only
                            ' finds its box when this id equals the one used to build the control
                            ' names.
                            np.encuesta_id = encuestaSel.id
                            np.valor = CType(ctrl, TextBox).Text
                            If np.Pregunta.observacion = True Then
                                ' The Count guard keeps First from throwing when no remarks box
                                ' exists for this question.
                                If Panel1.Controls.Cast(Of Object)().Where(Function(c) c.name = "txtObservacion" & np.encuesta_id & np.pregunta_id).Count > 0 Then
                                    Dim observacion As Control = Panel1.Controls.Cast(Of Object)().Where(Function(c) c.name = "txtObservacion" & np.encuesta_id & np.pregunta_id).First
                                    np.observacion = observacion.Text

                                End If

                            End If
                            np.entidad_id = Cls.Entidad.id
                            np.fechahora = dtTime
                            Cls.lstEncuestaRespuesta.Add(np)
                        End If
                        If ctrl.Name.Contains("cbxEval") = True Then 'se encarga de obtener la informacion del combobox para despues ponerla en el metodo persistir
                            np.Pregunta = ctrl.tag
                            np.pregunta_id = np.Pregunta.id
                            np.encuesta_id = encuestaSel.id
                            np.valor = CType(ctrl, ComboBox).Text
                            If np.Pregunta.observacion = True Then
                                If Panel1.Controls.Cast(Of Object)().Where(Function(c) c.name = "txtObservacion" & np.encuesta_id & np.pregunta_id).Count > 0 Then
                                    Dim observacion As Control = Panel1.Controls.Cast(Of Object)().Where(Function(c) c.name = "txtObservacion" & np.encuesta_id & np.pregunta_id).First
                                    np.observacion = observacion.Text

                                End If
                            End If
                            np.entidad_id = Cls.Entidad.id
                            np.fechahora = dtTime
                            Cls.lstEncuestaRespuesta.Add(np)
                        End If
                        If ctrl.Name.Contains("nudPregunta") = True Then 'se encarga de obtener la informacion de la valoracion para despues ponerla en el metodo persistir
                            np.Pregunta = ctrl.tag
                            np.pregunta_id = np.Pregunta.id
                            np.encuesta_id = encuestaSel.id
                            ' The NumericUpDown text is the shown number as a string, such as "7".
                            np.valor = CType(ctrl, NumericUpDown).Text
                            If np.Pregunta.observacion = True Then
                                If Panel1.Controls.Cast(Of Object)().Where(Function(c) c.name = "txtObservacion" & np.encuesta_id & np.pregunta_id).Count > 0 Then
                                    Dim observacion As Control = Panel1.Controls.Cast(Of Object)().Where(Function(c) c.name = "txtObservacion" & np.encuesta_id & np.pregunta_id).First
                                    np.observacion = observacion.Text

                                End If
                            End If
                            np.entidad_id = Cls.Entidad.id
                            np.fechahora = dtTime
                            Cls.lstEncuestaRespuesta.Add(np)
                        End If
                    Next

                    ' Persist and Commit share the transaction. An exception from either one rolls
                    ' back every answer, so none of them are stored.
                    Cls.PersistirEncuestaRespuesta()
                    Cls.gettrn.Commit()
                Catch ex As Exception
                    ' After a rollback the form keeps the entered values and Guardar stays
                    ' enabled, so the save can be tried again.
                    Cls.gettrn.Rollback()
                    MessageBox.Show("Error, no se dieron de alta las categorias" & vbCrLf & ex.Message,
                            "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End Try
            End If
        End If

    End Sub
End Class
