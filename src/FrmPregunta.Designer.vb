<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmPregunta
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
        Me.components = New System.ComponentModel.Container()
        Me.gbxDatos = New System.Windows.Forms.GroupBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.NUDnumeroP = New System.Windows.Forms.NumericUpDown()
        Me.lblNroPregunta = New System.Windows.Forms.Label()
        Me.chkBaja = New System.Windows.Forms.CheckBox()
        Me.chkObsrvacion = New System.Windows.Forms.CheckBox()
        Me.txtPregunta = New System.Windows.Forms.TextBox()
        Me.lblTipo = New System.Windows.Forms.Label()
        Me.lblPregunta = New System.Windows.Forms.Label()
        Me.cbxTipo = New System.Windows.Forms.ComboBox()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.btnNuevo = New System.Windows.Forms.ToolStripButton()
        Me.btnModificar = New System.Windows.Forms.ToolStripButton()
        Me.btnGuardar = New System.Windows.Forms.ToolStripButton()
        Me.btnCancelar = New System.Windows.Forms.ToolStripButton()
        Me.gbxPreguntas = New System.Windows.Forms.GroupBox()
        Me.chkVerBajas = New System.Windows.Forms.CheckBox()
        Me.ToolStrip2 = New System.Windows.Forms.ToolStrip()
        Me.txtBuscar = New System.Windows.Forms.ToolStripTextBox()
        Me.btnBuscar = New System.Windows.Forms.ToolStripButton()
        Me.dgvPregunta = New System.Windows.Forms.DataGridView()
        Me.PNumero = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Pregunta = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Tipo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Observación = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.Baja = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.gbxDatos.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.NUDnumeroP, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip1.SuspendLayout()
        Me.gbxPreguntas.SuspendLayout()
        Me.ToolStrip2.SuspendLayout()
        CType(Me.dgvPregunta, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'gbxDatos
        '
        Me.gbxDatos.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gbxDatos.Controls.Add(Me.Panel1)
        Me.gbxDatos.Controls.Add(Me.ToolStrip1)
        Me.gbxDatos.Location = New System.Drawing.Point(3, 192)
        Me.gbxDatos.Name = "gbxDatos"
        Me.gbxDatos.Size = New System.Drawing.Size(372, 149)
        Me.gbxDatos.TabIndex = 0
        Me.gbxDatos.TabStop = False
        Me.gbxDatos.Text = "Datos"
        '
        'Panel1
        '
        Me.Panel1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel1.Controls.Add(Me.NUDnumeroP)
        Me.Panel1.Controls.Add(Me.lblNroPregunta)
        Me.Panel1.Controls.Add(Me.chkBaja)
        Me.Panel1.Controls.Add(Me.chkObsrvacion)
        Me.Panel1.Controls.Add(Me.txtPregunta)
        Me.Panel1.Controls.Add(Me.lblTipo)
        Me.Panel1.Controls.Add(Me.lblPregunta)
        Me.Panel1.Controls.Add(Me.cbxTipo)
        Me.Panel1.Location = New System.Drawing.Point(6, 44)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(360, 99)
        Me.Panel1.TabIndex = 19
        '
        'NUDnumeroP
        '
        Me.NUDnumeroP.Location = New System.Drawing.Point(112, 9)
        Me.NUDnumeroP.Maximum = New Decimal(New Integer() {Integer.MaxValue, 0, 0, 0})
        Me.NUDnumeroP.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUDnumeroP.Name = "NUDnumeroP"
        Me.NUDnumeroP.Size = New System.Drawing.Size(32, 20)
        Me.NUDnumeroP.TabIndex = 19
        Me.NUDnumeroP.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'lblNroPregunta
        '
        Me.lblNroPregunta.AutoSize = True
        Me.lblNroPregunta.Location = New System.Drawing.Point(6, 15)
        Me.lblNroPregunta.Name = "lblNroPregunta"
        Me.lblNroPregunta.Size = New System.Drawing.Size(90, 13)
        Me.lblNroPregunta.TabIndex = 7
        Me.lblNroPregunta.Text = "Pregunta Número"
        '
        'chkBaja
        '
        Me.chkBaja.AutoSize = True
        Me.chkBaja.Location = New System.Drawing.Point(310, 12)
        Me.chkBaja.Name = "chkBaja"
        Me.chkBaja.Size = New System.Drawing.Size(47, 17)
        Me.chkBaja.TabIndex = 18
        Me.chkBaja.Text = "Baja"
        Me.chkBaja.UseVisualStyleBackColor = True
        '
        'chkObsrvacion
        '
        Me.chkObsrvacion.AutoSize = True
        Me.chkObsrvacion.Location = New System.Drawing.Point(10, 79)
        Me.chkObsrvacion.Name = "chkObsrvacion"
        Me.chkObsrvacion.Size = New System.Drawing.Size(86, 17)
        Me.chkObsrvacion.TabIndex = 17
        Me.chkObsrvacion.Text = "Observacion"
        Me.chkObsrvacion.UseVisualStyleBackColor = True
        '
        'txtPregunta
        '
        Me.txtPregunta.Location = New System.Drawing.Point(112, 32)
        Me.txtPregunta.Multiline = True
        Me.txtPregunta.Name = "txtPregunta"
        Me.txtPregunta.Size = New System.Drawing.Size(245, 42)
        Me.txtPregunta.TabIndex = 1
        '
        'lblTipo
        '
        Me.lblTipo.AutoSize = True
        Me.lblTipo.Location = New System.Drawing.Point(150, 12)
        Me.lblTipo.Name = "lblTipo"
        Me.lblTipo.Size = New System.Drawing.Size(28, 13)
        Me.lblTipo.TabIndex = 16
        Me.lblTipo.Text = "Tipo"
        '
        'lblPregunta
        '
        Me.lblPregunta.AutoSize = True
        Me.lblPregunta.Location = New System.Drawing.Point(46, 47)
        Me.lblPregunta.Name = "lblPregunta"
        Me.lblPregunta.Size = New System.Drawing.Size(50, 13)
        Me.lblPregunta.TabIndex = 10
        Me.lblPregunta.Text = "Pregunta"
        '
        'cbxTipo
        '
        Me.cbxTipo.FormattingEnabled = True
        Me.cbxTipo.Location = New System.Drawing.Point(184, 9)
        Me.cbxTipo.Name = "cbxTipo"
        Me.cbxTipo.Size = New System.Drawing.Size(121, 21)
        Me.cbxTipo.TabIndex = 15
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnNuevo, Me.btnModificar, Me.btnGuardar, Me.btnCancelar})
        Me.ToolStrip1.Location = New System.Drawing.Point(3, 16)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.ToolStrip1.Size = New System.Drawing.Size(366, 25)
        Me.ToolStrip1.TabIndex = 14
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'btnNuevo
        '
        Me.btnNuevo.ForeColor = System.Drawing.Color.Black
        Me.btnNuevo.Image = My.Resources.Resources.add
        Me.btnNuevo.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnNuevo.Name = "btnNuevo"
        Me.btnNuevo.Size = New System.Drawing.Size(62, 22)
        Me.btnNuevo.Text = "Nuevo"
        '
        'btnModificar
        '
        Me.btnModificar.ForeColor = System.Drawing.Color.Black
        Me.btnModificar.Image = My.Resources.Resources.modif
        Me.btnModificar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnModificar.Name = "btnModificar"
        Me.btnModificar.Size = New System.Drawing.Size(78, 22)
        Me.btnModificar.Text = "Modificar"
        '
        'btnGuardar
        '
        Me.btnGuardar.ForeColor = System.Drawing.Color.Black
        Me.btnGuardar.Image = My.Resources.Resources.disk
        Me.btnGuardar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnGuardar.Name = "btnGuardar"
        Me.btnGuardar.Size = New System.Drawing.Size(69, 22)
        Me.btnGuardar.Text = "Guardar"
        '
        'btnCancelar
        '
        Me.btnCancelar.ForeColor = System.Drawing.Color.Black
        Me.btnCancelar.Image = My.Resources.Resources.cross
        Me.btnCancelar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnCancelar.Name = "btnCancelar"
        Me.btnCancelar.Size = New System.Drawing.Size(73, 22)
        Me.btnCancelar.Text = "Cancelar"
        '
        'gbxPreguntas
        '
        Me.gbxPreguntas.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gbxPreguntas.Controls.Add(Me.chkVerBajas)
        Me.gbxPreguntas.Controls.Add(Me.ToolStrip2)
        Me.gbxPreguntas.Controls.Add(Me.dgvPregunta)
        Me.gbxPreguntas.Location = New System.Drawing.Point(3, 0)
        Me.gbxPreguntas.Name = "gbxPreguntas"
        Me.gbxPreguntas.Size = New System.Drawing.Size(372, 186)
        Me.gbxPreguntas.TabIndex = 1
        Me.gbxPreguntas.TabStop = False
        Me.gbxPreguntas.Text = "Preguntas"
        '
        'chkVerBajas
        '
        Me.chkVerBajas.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkVerBajas.AutoSize = True
        Me.chkVerBajas.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.chkVerBajas.ForeColor = System.Drawing.Color.Black
        Me.chkVerBajas.Location = New System.Drawing.Point(295, 19)
        Me.chkVerBajas.Name = "chkVerBajas"
        Me.chkVerBajas.Size = New System.Drawing.Size(71, 17)
        Me.chkVerBajas.TabIndex = 19
        Me.chkVerBajas.Text = "Ver Bajas"
        Me.chkVerBajas.UseVisualStyleBackColor = False
        '
        'ToolStrip2
        '
        Me.ToolStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.txtBuscar, Me.btnBuscar})
        Me.ToolStrip2.Location = New System.Drawing.Point(3, 16)
        Me.ToolStrip2.Name = "ToolStrip2"
        Me.ToolStrip2.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.ToolStrip2.Size = New System.Drawing.Size(366, 25)
        Me.ToolStrip2.TabIndex = 1
        Me.ToolStrip2.Text = "ToolStrip2"
        '
        'txtBuscar
        '
        Me.txtBuscar.Name = "txtBuscar"
        Me.txtBuscar.Size = New System.Drawing.Size(100, 25)
        '
        'btnBuscar
        '
        Me.btnBuscar.ForeColor = System.Drawing.Color.Black
        Me.btnBuscar.Image = My.Resources.Resources.buscar
        Me.btnBuscar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnBuscar.Name = "btnBuscar"
        Me.btnBuscar.Size = New System.Drawing.Size(62, 22)
        Me.btnBuscar.Text = "Buscar"
        '
        'dgvPregunta
        '
        Me.dgvPregunta.AllowUserToAddRows = False
        Me.dgvPregunta.AllowUserToDeleteRows = False
        Me.dgvPregunta.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvPregunta.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvPregunta.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.PNumero, Me.Pregunta, Me.Tipo, Me.Observación, Me.Baja})
        Me.dgvPregunta.Location = New System.Drawing.Point(6, 44)
        Me.dgvPregunta.Name = "dgvPregunta"
        Me.dgvPregunta.ReadOnly = True
        Me.dgvPregunta.RowHeadersVisible = False
        Me.dgvPregunta.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvPregunta.Size = New System.Drawing.Size(360, 136)
        Me.dgvPregunta.TabIndex = 0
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
        Me.Pregunta.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.Pregunta.DataPropertyName = "pregunta"
        Me.Pregunta.HeaderText = "Pregunta"
        Me.Pregunta.Name = "Pregunta"
        Me.Pregunta.ReadOnly = True
        Me.Pregunta.Width = 75
        '
        'Tipo
        '
        Me.Tipo.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.Tipo.DataPropertyName = "tipo"
        Me.Tipo.HeaderText = "Tipo"
        Me.Tipo.Name = "Tipo"
        Me.Tipo.ReadOnly = True
        Me.Tipo.Width = 53
        '
        'Observación
        '
        Me.Observación.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.Observación.DataPropertyName = "observacion"
        Me.Observación.HeaderText = "Observación"
        Me.Observación.Name = "Observación"
        Me.Observación.ReadOnly = True
        Me.Observación.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Observación.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.Observación.Width = 92
        '
        'Baja
        '
        Me.Baja.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.Baja.DataPropertyName = "baja"
        Me.Baja.HeaderText = "Baja"
        Me.Baja.Name = "Baja"
        Me.Baja.ReadOnly = True
        Me.Baja.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Baja.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.Baja.Width = 53
        '
        'ErrorProvider1
        '
        Me.ErrorProvider1.ContainerControl = Me
        Me.ErrorProvider1.RightToLeft = True
        '
        'FrmPregunta
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(381, 368)
        Me.Controls.Add(Me.gbxPreguntas)
        Me.Controls.Add(Me.gbxDatos)
        Me.Name = "FrmPregunta"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Preguntas"
        Me.gbxDatos.ResumeLayout(False)
        Me.gbxDatos.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.NUDnumeroP, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.gbxPreguntas.ResumeLayout(False)
        Me.gbxPreguntas.PerformLayout()
        Me.ToolStrip2.ResumeLayout(False)
        Me.ToolStrip2.PerformLayout()
        CType(Me.dgvPregunta, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents gbxDatos As GroupBox
    Friend WithEvents ToolStrip1 As ToolStrip
    Friend WithEvents btnNuevo As ToolStripButton
    Friend WithEvents btnGuardar As ToolStripButton
    Friend WithEvents btnCancelar As ToolStripButton
    Friend WithEvents lblPregunta As Label
    Friend WithEvents lblNroPregunta As Label
    Friend WithEvents txtPregunta As TextBox
    Friend WithEvents gbxPreguntas As GroupBox
    Friend WithEvents ToolStrip2 As ToolStrip
    Friend WithEvents txtBuscar As ToolStripTextBox
    Friend WithEvents btnBuscar As ToolStripButton
    Friend WithEvents dgvPregunta As DataGridView
    Friend WithEvents cbxTipo As ComboBox
    Friend WithEvents lblTipo As Label
    Friend WithEvents btnModificar As ToolStripButton
    Friend WithEvents chkBaja As CheckBox
    Friend WithEvents chkObsrvacion As CheckBox
    Friend WithEvents chkVerBajas As CheckBox
    Friend WithEvents Panel1 As Panel
    Friend WithEvents NUDnumeroP As NumericUpDown
    Friend WithEvents ErrorProvider1 As ErrorProvider
    Friend WithEvents PNumero As DataGridViewTextBoxColumn
    Friend WithEvents Pregunta As DataGridViewTextBoxColumn
    Friend WithEvents Tipo As DataGridViewTextBoxColumn
    Friend WithEvents Observación As DataGridViewCheckBoxColumn
    Friend WithEvents Baja As DataGridViewCheckBoxColumn
End Class
