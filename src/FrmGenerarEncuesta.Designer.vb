<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmGenerarEncuesta
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.dgvPreguntas = New System.Windows.Forms.DataGridView()
        Me.PNumero = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Pregunta = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Tipo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Observación = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Baja = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvEncuestas = New System.Windows.Forms.DataGridView()
        Me.Numero = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Encuesta = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Descripción = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Inicio = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Fin = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvEncuestasPreguntas = New System.Windows.Forms.DataGridView()
        Me.Encuesta_Número = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Pregunta_Número = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.gbxDetalle = New System.Windows.Forms.GroupBox()
        Me.lblDescripción = New System.Windows.Forms.Label()
        Me.lbldescripcion = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.lblCantidad = New System.Windows.Forms.Label()
        Me.lblTotal = New System.Windows.Forms.Label()
        Me.lblPreguntasAsignadas = New System.Windows.Forms.Label()
        Me.lblEncuestaAsignada = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.lnkAdminPreguntas = New System.Windows.Forms.LinkLabel()
        Me.ToolStrip2 = New System.Windows.Forms.ToolStrip()
        Me.txtBuscarPreguntas = New System.Windows.Forms.ToolStripTextBox()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.lnkAdminEncuestas = New System.Windows.Forms.LinkLabel()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.txtBuscarEncuesta = New System.Windows.Forms.ToolStripTextBox()
        Me.lblEncuestas = New System.Windows.Forms.Label()
        Me.lblPreguntas = New System.Windows.Forms.Label()
        Me.btnAgregarEncuesta = New System.Windows.Forms.Button()
        Me.btnRemoverEntcuestaPregunta = New System.Windows.Forms.Button()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.SplitContainer2 = New System.Windows.Forms.SplitContainer()
        CType(Me.dgvPreguntas, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvEncuestas, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvEncuestasPreguntas, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbxDetalle.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.ToolStrip2.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        CType(Me.SplitContainer2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer2.Panel1.SuspendLayout()
        Me.SplitContainer2.Panel2.SuspendLayout()
        Me.SplitContainer2.SuspendLayout()
        Me.SuspendLayout()
        '
        'dgvPreguntas
        '
        Me.dgvPreguntas.AllowUserToAddRows = False
        Me.dgvPreguntas.AllowUserToDeleteRows = False
        Me.dgvPreguntas.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvPreguntas.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvPreguntas.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.PNumero, Me.Pregunta, Me.Tipo, Me.Observación, Me.Baja})
        Me.dgvPreguntas.Location = New System.Drawing.Point(3, 28)
        Me.dgvPreguntas.Name = "dgvPreguntas"
        Me.dgvPreguntas.ReadOnly = True
        Me.dgvPreguntas.RowHeadersVisible = False
        Me.dgvPreguntas.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvPreguntas.Size = New System.Drawing.Size(317, 306)
        Me.dgvPreguntas.TabIndex = 0
        '
        'PNumero
        '
        Me.PNumero.DataPropertyName = "id"
        Me.PNumero.HeaderText = "PNumero"
        Me.PNumero.Name = "PNumero"
        Me.PNumero.ReadOnly = True
        Me.PNumero.Visible = False
        '
        'Pregunta
        '
        Me.Pregunta.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.Pregunta.DataPropertyName = "pregunta"
        Me.Pregunta.HeaderText = "Pregunta"
        Me.Pregunta.Name = "Pregunta"
        Me.Pregunta.ReadOnly = True
        Me.Pregunta.Width = 75
        '
        'Tipo
        '
        Me.Tipo.DataPropertyName = "tipo"
        Me.Tipo.HeaderText = "Tipo"
        Me.Tipo.Name = "Tipo"
        Me.Tipo.ReadOnly = True
        '
        'Observación
        '
        Me.Observación.DataPropertyName = "observacion"
        Me.Observación.HeaderText = "Observación"
        Me.Observación.Name = "Observación"
        Me.Observación.ReadOnly = True
        Me.Observación.Visible = False
        '
        'Baja
        '
        Me.Baja.DataPropertyName = "baja"
        Me.Baja.HeaderText = "Baja"
        Me.Baja.Name = "Baja"
        Me.Baja.ReadOnly = True
        Me.Baja.Visible = False
        '
        'dgvEncuestas
        '
        Me.dgvEncuestas.AllowUserToAddRows = False
        Me.dgvEncuestas.AllowUserToDeleteRows = False
        Me.dgvEncuestas.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvEncuestas.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvEncuestas.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Numero, Me.Encuesta, Me.Descripción, Me.Inicio, Me.Fin})
        Me.dgvEncuestas.Location = New System.Drawing.Point(8, 25)
        Me.dgvEncuestas.Name = "dgvEncuestas"
        Me.dgvEncuestas.RowHeadersVisible = False
        Me.dgvEncuestas.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvEncuestas.Size = New System.Drawing.Size(309, 248)
        Me.dgvEncuestas.TabIndex = 1
        '
        'Numero
        '
        Me.Numero.DataPropertyName = "id"
        Me.Numero.HeaderText = "Numero"
        Me.Numero.Name = "Numero"
        Me.Numero.ReadOnly = True
        Me.Numero.Visible = False
        '
        'Encuesta
        '
        Me.Encuesta.DataPropertyName = "nombre"
        Me.Encuesta.HeaderText = "Encuesta"
        Me.Encuesta.Name = "Encuesta"
        Me.Encuesta.ReadOnly = True
        '
        'Descripción
        '
        Me.Descripción.DataPropertyName = "descripcion"
        Me.Descripción.HeaderText = "Descripción"
        Me.Descripción.Name = "Descripción"
        Me.Descripción.ReadOnly = True
        '
        'Inicio
        '
        Me.Inicio.DataPropertyName = "inicio"
        Me.Inicio.HeaderText = "Inicio"
        Me.Inicio.Name = "Inicio"
        Me.Inicio.ReadOnly = True
        '
        'Fin
        '
        Me.Fin.DataPropertyName = "fin"
        Me.Fin.HeaderText = "Fin"
        Me.Fin.Name = "Fin"
        Me.Fin.ReadOnly = True
        '
        'dgvEncuestasPreguntas
        '
        Me.dgvEncuestasPreguntas.AllowUserToAddRows = False
        Me.dgvEncuestasPreguntas.AllowUserToDeleteRows = False
        Me.dgvEncuestasPreguntas.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvEncuestasPreguntas.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvEncuestasPreguntas.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Encuesta_Número, Me.Pregunta_Número})
        Me.dgvEncuestasPreguntas.Location = New System.Drawing.Point(6, 34)
        Me.dgvEncuestasPreguntas.Name = "dgvEncuestasPreguntas"
        Me.dgvEncuestasPreguntas.RowHeadersVisible = False
        Me.dgvEncuestasPreguntas.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvEncuestasPreguntas.Size = New System.Drawing.Size(266, 605)
        Me.dgvEncuestasPreguntas.TabIndex = 2
        '
        'Encuesta_Número
        '
        Me.Encuesta_Número.DataPropertyName = "vEncuestaNombre"
        Me.Encuesta_Número.HeaderText = "Encuesta"
        Me.Encuesta_Número.Name = "Encuesta_Número"
        Me.Encuesta_Número.Visible = False
        Me.Encuesta_Número.Width = 58
        '
        'Pregunta_Número
        '
        Me.Pregunta_Número.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.Pregunta_Número.DataPropertyName = "vPreguntaNombre"
        Me.Pregunta_Número.HeaderText = "Pregunta"
        Me.Pregunta_Número.Name = "Pregunta_Número"
        Me.Pregunta_Número.Width = 75
        '
        'gbxDetalle
        '
        Me.gbxDetalle.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gbxDetalle.Controls.Add(Me.lblDescripción)
        Me.gbxDetalle.Controls.Add(Me.lbldescripcion)
        Me.gbxDetalle.Controls.Add(Me.Panel1)
        Me.gbxDetalle.Controls.Add(Me.lblEncuestaAsignada)
        Me.gbxDetalle.Location = New System.Drawing.Point(3, 0)
        Me.gbxDetalle.Name = "gbxDetalle"
        Me.gbxDetalle.Size = New System.Drawing.Size(287, 695)
        Me.gbxDetalle.TabIndex = 3
        Me.gbxDetalle.TabStop = False
        Me.gbxDetalle.Text = "Detalle de Encuesta :"
        '
        'lblDescripción
        '
        Me.lblDescripción.AutoEllipsis = True
        Me.lblDescripción.ForeColor = System.Drawing.Color.Black
        Me.lblDescripción.Location = New System.Drawing.Point(6, 16)
        Me.lblDescripción.Name = "lblDescripción"
        Me.lblDescripción.Size = New System.Drawing.Size(75, 13)
        Me.lblDescripción.TabIndex = 5
        Me.lblDescripción.Text = "Descripción"
        '
        'lbldescripcion
        '
        Me.lbldescripcion.AutoEllipsis = True
        Me.lbldescripcion.ForeColor = System.Drawing.Color.Black
        Me.lbldescripcion.Location = New System.Drawing.Point(87, 16)
        Me.lbldescripcion.Name = "lbldescripcion"
        Me.lbldescripcion.Size = New System.Drawing.Size(187, 13)
        Me.lbldescripcion.TabIndex = 4
        Me.lbldescripcion.Text = "descripcion"
        '
        'Panel1
        '
        Me.Panel1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel1.Controls.Add(Me.lblCantidad)
        Me.Panel1.Controls.Add(Me.lblTotal)
        Me.Panel1.Controls.Add(Me.lblPreguntasAsignadas)
        Me.Panel1.Controls.Add(Me.dgvEncuestasPreguntas)
        Me.Panel1.Location = New System.Drawing.Point(6, 31)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(275, 658)
        Me.Panel1.TabIndex = 0
        '
        'lblCantidad
        '
        Me.lblCantidad.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblCantidad.AutoEllipsis = True
        Me.lblCantidad.AutoSize = True
        Me.lblCantidad.ForeColor = System.Drawing.Color.Black
        Me.lblCantidad.Location = New System.Drawing.Point(206, 641)
        Me.lblCantidad.Name = "lblCantidad"
        Me.lblCantidad.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lblCantidad.Size = New System.Drawing.Size(48, 13)
        Me.lblCantidad.TabIndex = 5
        Me.lblCantidad.Text = "cantidad"
        Me.lblCantidad.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblTotal
        '
        Me.lblTotal.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblTotal.AutoEllipsis = True
        Me.lblTotal.AutoSize = True
        Me.lblTotal.ForeColor = System.Drawing.Color.Black
        Me.lblTotal.Location = New System.Drawing.Point(45, 641)
        Me.lblTotal.Name = "lblTotal"
        Me.lblTotal.Size = New System.Drawing.Size(155, 13)
        Me.lblTotal.TabIndex = 6
        Me.lblTotal.Text = "Total de Preguntas Asignadas :"
        '
        'lblPreguntasAsignadas
        '
        Me.lblPreguntasAsignadas.AutoSize = True
        Me.lblPreguntasAsignadas.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPreguntasAsignadas.ForeColor = System.Drawing.Color.Black
        Me.lblPreguntasAsignadas.Location = New System.Drawing.Point(3, 12)
        Me.lblPreguntasAsignadas.Name = "lblPreguntasAsignadas"
        Me.lblPreguntasAsignadas.Size = New System.Drawing.Size(126, 13)
        Me.lblPreguntasAsignadas.TabIndex = 4
        Me.lblPreguntasAsignadas.Text = "Preguntas Asignadas"
        '
        'lblEncuestaAsignada
        '
        Me.lblEncuestaAsignada.AutoSize = True
        Me.lblEncuestaAsignada.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEncuestaAsignada.ForeColor = System.Drawing.Color.Black
        Me.lblEncuestaAsignada.Location = New System.Drawing.Point(118, 0)
        Me.lblEncuestaAsignada.Name = "lblEncuestaAsignada"
        Me.lblEncuestaAsignada.Size = New System.Drawing.Size(65, 13)
        Me.lblEncuestaAsignada.TabIndex = 3
        Me.lblEncuestaAsignada.Text = "encuestas"
        '
        'Panel2
        '
        Me.Panel2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel2.Controls.Add(Me.lnkAdminPreguntas)
        Me.Panel2.Controls.Add(Me.ToolStrip2)
        Me.Panel2.Controls.Add(Me.dgvPreguntas)
        Me.Panel2.Location = New System.Drawing.Point(3, 27)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(325, 340)
        Me.Panel2.TabIndex = 3
        '
        'lnkAdminPreguntas
        '
        Me.lnkAdminPreguntas.AutoSize = True
        Me.lnkAdminPreguntas.BackColor = System.Drawing.Color.WhiteSmoke
        Me.lnkAdminPreguntas.Location = New System.Drawing.Point(122, 7)
        Me.lnkAdminPreguntas.Name = "lnkAdminPreguntas"
        Me.lnkAdminPreguntas.Size = New System.Drawing.Size(109, 13)
        Me.lnkAdminPreguntas.TabIndex = 9
        Me.lnkAdminPreguntas.TabStop = True
        Me.lnkAdminPreguntas.Text = "Administrar Preguntas"
        '
        'ToolStrip2
        '
        Me.ToolStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.txtBuscarPreguntas})
        Me.ToolStrip2.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip2.Name = "ToolStrip2"
        Me.ToolStrip2.Size = New System.Drawing.Size(325, 25)
        Me.ToolStrip2.TabIndex = 1
        Me.ToolStrip2.Text = "ToolStrip2"
        '
        'txtBuscarPreguntas
        '
        Me.txtBuscarPreguntas.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtBuscarPreguntas.Name = "txtBuscarPreguntas"
        Me.txtBuscarPreguntas.Size = New System.Drawing.Size(100, 25)
        '
        'Panel3
        '
        Me.Panel3.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel3.Controls.Add(Me.lnkAdminEncuestas)
        Me.Panel3.Controls.Add(Me.ToolStrip1)
        Me.Panel3.Controls.Add(Me.dgvEncuestas)
        Me.Panel3.Location = New System.Drawing.Point(3, 40)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(320, 281)
        Me.Panel3.TabIndex = 8
        '
        'lnkAdminEncuestas
        '
        Me.lnkAdminEncuestas.AutoSize = True
        Me.lnkAdminEncuestas.BackColor = System.Drawing.Color.WhiteSmoke
        Me.lnkAdminEncuestas.Location = New System.Drawing.Point(119, 7)
        Me.lnkAdminEncuestas.Name = "lnkAdminEncuestas"
        Me.lnkAdminEncuestas.Size = New System.Drawing.Size(111, 13)
        Me.lnkAdminEncuestas.TabIndex = 8
        Me.lnkAdminEncuestas.TabStop = True
        Me.lnkAdminEncuestas.Text = "Administrar Encuestas"
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.txtBuscarEncuesta})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(320, 25)
        Me.ToolStrip1.TabIndex = 2
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'txtBuscarEncuesta
        '
        Me.txtBuscarEncuesta.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.txtBuscarEncuesta.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.HistoryList
        Me.txtBuscarEncuesta.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtBuscarEncuesta.Name = "txtBuscarEncuesta"
        Me.txtBuscarEncuesta.Size = New System.Drawing.Size(100, 25)
        '
        'lblEncuestas
        '
        Me.lblEncuestas.AutoSize = True
        Me.lblEncuestas.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEncuestas.ForeColor = System.Drawing.Color.Black
        Me.lblEncuestas.Location = New System.Drawing.Point(8, 16)
        Me.lblEncuestas.Name = "lblEncuestas"
        Me.lblEncuestas.Size = New System.Drawing.Size(135, 13)
        Me.lblEncuestas.TabIndex = 10
        Me.lblEncuestas.Text = "Encuestas Disponibles"
        '
        'lblPreguntas
        '
        Me.lblPreguntas.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblPreguntas.AutoSize = True
        Me.lblPreguntas.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPreguntas.ForeColor = System.Drawing.Color.Black
        Me.lblPreguntas.Location = New System.Drawing.Point(8, 0)
        Me.lblPreguntas.Name = "lblPreguntas"
        Me.lblPreguntas.Size = New System.Drawing.Size(133, 13)
        Me.lblPreguntas.TabIndex = 9
        Me.lblPreguntas.Text = "Preguntas Disponibles"
        '
        'btnAgregarEncuesta
        '
        Me.btnAgregarEncuesta.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnAgregarEncuesta.Image = My.Resources.Resources.add
        Me.btnAgregarEncuesta.Location = New System.Drawing.Point(224, -1)
        Me.btnAgregarEncuesta.Name = "btnAgregarEncuesta"
        Me.btnAgregarEncuesta.Size = New System.Drawing.Size(45, 25)
        Me.btnAgregarEncuesta.TabIndex = 5
        Me.btnAgregarEncuesta.UseVisualStyleBackColor = True
        '
        'btnRemoverEntcuestaPregunta
        '
        Me.btnRemoverEntcuestaPregunta.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnRemoverEntcuestaPregunta.Image = My.Resources.Resources.borrar
        Me.btnRemoverEntcuestaPregunta.Location = New System.Drawing.Point(275, -1)
        Me.btnRemoverEntcuestaPregunta.Name = "btnRemoverEntcuestaPregunta"
        Me.btnRemoverEntcuestaPregunta.Size = New System.Drawing.Size(45, 25)
        Me.btnRemoverEntcuestaPregunta.TabIndex = 6
        Me.btnRemoverEntcuestaPregunta.UseVisualStyleBackColor = True
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer1.Name = "SplitContainer1"
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.SplitContainer2)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.gbxDetalle)
        Me.SplitContainer1.Size = New System.Drawing.Size(625, 698)
        Me.SplitContainer1.SplitterDistance = 328
        Me.SplitContainer1.TabIndex = 7
        '
        'SplitContainer2
        '
        Me.SplitContainer2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer2.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer2.Name = "SplitContainer2"
        Me.SplitContainer2.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer2.Panel1
        '
        Me.SplitContainer2.Panel1.Controls.Add(Me.lblEncuestas)
        Me.SplitContainer2.Panel1.Controls.Add(Me.Panel3)
        '
        'SplitContainer2.Panel2
        '
        Me.SplitContainer2.Panel2.Controls.Add(Me.lblPreguntas)
        Me.SplitContainer2.Panel2.Controls.Add(Me.btnAgregarEncuesta)
        Me.SplitContainer2.Panel2.Controls.Add(Me.btnRemoverEntcuestaPregunta)
        Me.SplitContainer2.Panel2.Controls.Add(Me.Panel2)
        Me.SplitContainer2.Size = New System.Drawing.Size(328, 698)
        Me.SplitContainer2.SplitterDistance = 324
        Me.SplitContainer2.TabIndex = 0
        '
        'FrmGenerarEncuesta
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(625, 698)
        Me.Controls.Add(Me.SplitContainer1)
        Me.Name = "FrmGenerarEncuesta"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Generar Encuesta"
        CType(Me.dgvPreguntas, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvEncuestas, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvEncuestasPreguntas, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbxDetalle.ResumeLayout(False)
        Me.gbxDetalle.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.ToolStrip2.ResumeLayout(False)
        Me.ToolStrip2.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        Me.SplitContainer2.Panel1.ResumeLayout(False)
        Me.SplitContainer2.Panel1.PerformLayout()
        Me.SplitContainer2.Panel2.ResumeLayout(False)
        Me.SplitContainer2.Panel2.PerformLayout()
        CType(Me.SplitContainer2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents dgvPreguntas As System.Windows.Forms.DataGridView
    Friend WithEvents dgvEncuestasPreguntas As System.Windows.Forms.DataGridView
    Friend WithEvents gbxDetalle As System.Windows.Forms.GroupBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents ToolStrip2 As System.Windows.Forms.ToolStrip
    Friend WithEvents txtBuscarPreguntas As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents txtBuscarEncuesta As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents lblPreguntas As System.Windows.Forms.Label
    Friend WithEvents lblEncuestas As System.Windows.Forms.Label
    Friend WithEvents btnAgregarEncuesta As System.Windows.Forms.Button
    Friend WithEvents btnRemoverEntcuestaPregunta As System.Windows.Forms.Button
    Friend WithEvents lblEncuestaAsignada As System.Windows.Forms.Label
    Friend WithEvents lblPreguntasAsignadas As System.Windows.Forms.Label
    Friend WithEvents lbldescripcion As System.Windows.Forms.Label
    Friend WithEvents Encuesta_Número As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Pregunta_Número As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents lblCantidad As System.Windows.Forms.Label
    Friend WithEvents lblTotal As System.Windows.Forms.Label
    Friend WithEvents dgvEncuestas As System.Windows.Forms.DataGridView
    Friend WithEvents Numero As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Encuesta As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Descripción As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Inicio As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Fin As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents PNumero As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Pregunta As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Tipo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Observación As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Baja As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents lnkAdminEncuestas As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkAdminPreguntas As System.Windows.Forms.LinkLabel
    Friend WithEvents lblDescripción As System.Windows.Forms.Label
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents SplitContainer2 As System.Windows.Forms.SplitContainer
End Class
