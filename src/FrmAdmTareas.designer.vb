<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmAdmTareas
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmAdmTareas))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.GridFinder1 = New modFunciones.GridFinder()
        Me.lblCantTareas = New System.Windows.Forms.Label()
        Me.lblVencidas = New System.Windows.Forms.Label()
        Me.dgvTareas = New System.Windows.Forms.DataGridView()
        Me.descripcionCom = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.fechaCol = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colFechaHoea = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colFechaHoraTarea = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.fechaFinCol = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.telefonoCol = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colRegistro = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColAsingado = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColSucursal = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cmsTareas = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.btnGestionCliente = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnVerDiáologos = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.rbtRegistradas = New System.Windows.Forms.RadioButton()
        Me.rbtAsignadas = New System.Windows.Forms.RadioButton()
        Me.gbxUsuario = New System.Windows.Forms.GroupBox()
        Me.splPpal = New System.Windows.Forms.SplitContainer()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ucFechaAmigable = New UC_FechaAmigable.UcFechaAmigable()
        Me.btnBuscar = New System.Windows.Forms.Button()
        Me.lklConflicto = New System.Windows.Forms.LinkLabel()
        Me.lklProcesando = New System.Windows.Forms.LinkLabel()
        Me.lklFinalizada = New System.Windows.Forms.LinkLabel()
        Me.btnNuevaTarea = New System.Windows.Forms.Button()
        Me.lklIniciada = New System.Windows.Forms.LinkLabel()
        Me.cbxTareaCategoria = New System.Windows.Forms.ComboBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.GroupBox1.SuspendLayout()
        CType(Me.dgvTareas, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.cmsTareas.SuspendLayout()
        Me.gbxUsuario.SuspendLayout()
        CType(Me.splPpal, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.splPpal.Panel1.SuspendLayout()
        Me.splPpal.Panel2.SuspendLayout()
        Me.splPpal.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.GridFinder1)
        Me.GroupBox1.Controls.Add(Me.lblCantTareas)
        Me.GroupBox1.Controls.Add(Me.lblVencidas)
        Me.GroupBox1.Controls.Add(Me.dgvTareas)
        Me.GroupBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(0, 0)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(970, 450)
        Me.GroupBox1.TabIndex = 6
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Tareas"
        '
        'GridFinder1
        '
        Me.GridFinder1.Location = New System.Drawing.Point(450, 50)
        Me.GridFinder1.Margin = New System.Windows.Forms.Padding(4)
        Me.GridFinder1.Name = "GridFinder1"
        Me.GridFinder1.Size = New System.Drawing.Size(297, 65)
        Me.GridFinder1.TabIndex = 2
        '
        'lblCantTareas
        '
        Me.lblCantTareas.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblCantTareas.AutoEllipsis = True
        Me.lblCantTareas.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCantTareas.Location = New System.Drawing.Point(825, 429)
        Me.lblCantTareas.Name = "lblCantTareas"
        Me.lblCantTareas.Size = New System.Drawing.Size(142, 15)
        Me.lblCantTareas.TabIndex = 1
        Me.lblCantTareas.Text = "# 0"
        Me.lblCantTareas.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblVencidas
        '
        Me.lblVencidas.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblVencidas.BackColor = System.Drawing.Color.DarkRed
        Me.lblVencidas.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVencidas.ForeColor = System.Drawing.Color.White
        Me.lblVencidas.Location = New System.Drawing.Point(3, 426)
        Me.lblVencidas.Name = "lblVencidas"
        Me.lblVencidas.Size = New System.Drawing.Size(62, 21)
        Me.lblVencidas.TabIndex = 1
        Me.lblVencidas.Text = "Vencidas"
        Me.lblVencidas.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'dgvTareas
        '
        Me.dgvTareas.AllowUserToAddRows = False
        Me.dgvTareas.AllowUserToDeleteRows = False
        Me.dgvTareas.AllowUserToResizeRows = False
        Me.dgvTareas.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.dgvTareas.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.dgvTareas.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.descripcionCom, Me.fechaCol, Me.colFechaHoea, Me.colFechaHoraTarea, Me.fechaFinCol, Me.telefonoCol, Me.colRegistro, Me.ColAsingado, Me.ColSucursal})
        Me.dgvTareas.ContextMenuStrip = Me.cmsTareas
        Me.dgvTareas.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvTareas.Location = New System.Drawing.Point(3, 19)
        Me.dgvTareas.MultiSelect = False
        Me.dgvTareas.Name = "dgvTareas"
        Me.dgvTareas.ReadOnly = True
        Me.dgvTareas.RowHeadersVisible = False
        Me.dgvTareas.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvTareas.Size = New System.Drawing.Size(964, 428)
        Me.dgvTareas.TabIndex = 0
        '
        'descripcionCom
        '
        Me.descripcionCom.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.descripcionCom.DataPropertyName = "descripcion"
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.descripcionCom.DefaultCellStyle = DataGridViewCellStyle1
        Me.descripcionCom.HeaderText = "Descripción"
        Me.descripcionCom.Name = "descripcionCom"
        Me.descripcionCom.ReadOnly = True
        Me.descripcionCom.Width = 118
        '
        'fechaCol
        '
        Me.fechaCol.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.fechaCol.DataPropertyName = "Estado"
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fechaCol.DefaultCellStyle = DataGridViewCellStyle2
        Me.fechaCol.HeaderText = "Estado"
        Me.fechaCol.Name = "fechaCol"
        Me.fechaCol.ReadOnly = True
        Me.fechaCol.Width = 83
        '
        'colFechaHoea
        '
        Me.colFechaHoea.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.colFechaHoea.DataPropertyName = "fecha_hora"
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.Format = "G"
        DataGridViewCellStyle3.NullValue = Nothing
        Me.colFechaHoea.DefaultCellStyle = DataGridViewCellStyle3
        Me.colFechaHoea.HeaderText = "Fecha Registro"
        Me.colFechaHoea.Name = "colFechaHoea"
        Me.colFechaHoea.ReadOnly = True
        Me.colFechaHoea.Width = 143
        '
        'colFechaHoraTarea
        '
        Me.colFechaHoraTarea.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.colFechaHoraTarea.DataPropertyName = "fecha_hora_tarea"
        DataGridViewCellStyle4.Format = "G"
        DataGridViewCellStyle4.NullValue = Nothing
        Me.colFechaHoraTarea.DefaultCellStyle = DataGridViewCellStyle4
        Me.colFechaHoraTarea.HeaderText = "Fecha Hora Tarea"
        Me.colFechaHoraTarea.Name = "colFechaHoraTarea"
        Me.colFechaHoraTarea.ReadOnly = True
        Me.colFechaHoraTarea.Width = 165
        '
        'fechaFinCol
        '
        Me.fechaFinCol.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.fechaFinCol.DataPropertyName = "fecha_hora_fin"
        DataGridViewCellStyle5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle5.Format = "g"
        DataGridViewCellStyle5.NullValue = Nothing
        Me.fechaFinCol.DefaultCellStyle = DataGridViewCellStyle5
        Me.fechaFinCol.HeaderText = "Vencimiento"
        Me.fechaFinCol.Name = "fechaFinCol"
        Me.fechaFinCol.ReadOnly = True
        Me.fechaFinCol.Width = 121
        '
        'telefonoCol
        '
        Me.telefonoCol.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.telefonoCol.DataPropertyName = "telefono_contacto"
        DataGridViewCellStyle6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.telefonoCol.DefaultCellStyle = DataGridViewCellStyle6
        Me.telefonoCol.HeaderText = "Teléfono"
        Me.telefonoCol.Name = "telefonoCol"
        Me.telefonoCol.ReadOnly = True
        Me.telefonoCol.Width = 97
        '
        'colRegistro
        '
        Me.colRegistro.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.colRegistro.DataPropertyName = "usrRegistro"
        DataGridViewCellStyle7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle7.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.colRegistro.DefaultCellStyle = DataGridViewCellStyle7
        Me.colRegistro.HeaderText = "Registró"
        Me.colRegistro.Name = "colRegistro"
        Me.colRegistro.ReadOnly = True
        Me.colRegistro.Width = 94
        '
        'ColAsingado
        '
        Me.ColAsingado.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.ColAsingado.DataPropertyName = "usrResponsable"
        Me.ColAsingado.HeaderText = "Asignado a"
        Me.ColAsingado.Name = "ColAsingado"
        Me.ColAsingado.ReadOnly = True
        Me.ColAsingado.Width = 114
        '
        'ColSucursal
        '
        Me.ColSucursal.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.ColSucursal.DataPropertyName = "SucursalNombre"
        Me.ColSucursal.HeaderText = "Sucursal"
        Me.ColSucursal.Name = "ColSucursal"
        Me.ColSucursal.ReadOnly = True
        Me.ColSucursal.Width = 96
        '
        'cmsTareas
        '
        Me.cmsTareas.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnGestionCliente, Me.btnVerDiáologos})
        Me.cmsTareas.Name = "cmsTareas"
        Me.cmsTareas.Size = New System.Drawing.Size(155, 48)
        '
        'btnGestionCliente
        '
        Me.btnGestionCliente.Name = "btnGestionCliente"
        Me.btnGestionCliente.Size = New System.Drawing.Size(154, 22)
        Me.btnGestionCliente.Text = "Gestión Cliente"
        '
        'btnVerDiáologos
        '
        Me.btnVerDiáologos.Name = "btnVerDiáologos"
        Me.btnVerDiáologos.Size = New System.Drawing.Size(154, 22)
        Me.btnVerDiáologos.Text = "Ver Diáologos"
        '
        'rbtRegistradas
        '
        Me.rbtRegistradas.AutoSize = True
        Me.rbtRegistradas.Location = New System.Drawing.Point(6, 35)
        Me.rbtRegistradas.Name = "rbtRegistradas"
        Me.rbtRegistradas.Size = New System.Drawing.Size(81, 17)
        Me.rbtRegistradas.TabIndex = 12
        Me.rbtRegistradas.Text = "Registradas"
        Me.rbtRegistradas.UseVisualStyleBackColor = True
        '
        'rbtAsignadas
        '
        Me.rbtAsignadas.AutoSize = True
        Me.rbtAsignadas.Checked = True
        Me.rbtAsignadas.Location = New System.Drawing.Point(6, 12)
        Me.rbtAsignadas.Name = "rbtAsignadas"
        Me.rbtAsignadas.Size = New System.Drawing.Size(74, 17)
        Me.rbtAsignadas.TabIndex = 13
        Me.rbtAsignadas.TabStop = True
        Me.rbtAsignadas.Text = "Asignadas"
        Me.rbtAsignadas.UseVisualStyleBackColor = True
        '
        'gbxUsuario
        '
        Me.gbxUsuario.Controls.Add(Me.rbtRegistradas)
        Me.gbxUsuario.Controls.Add(Me.rbtAsignadas)
        Me.gbxUsuario.Location = New System.Drawing.Point(12, 2)
        Me.gbxUsuario.Name = "gbxUsuario"
        Me.gbxUsuario.Size = New System.Drawing.Size(94, 56)
        Me.gbxUsuario.TabIndex = 14
        Me.gbxUsuario.TabStop = False
        '
        'splPpal
        '
        Me.splPpal.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.splPpal.Location = New System.Drawing.Point(12, 64)
        Me.splPpal.Name = "splPpal"
        Me.splPpal.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'splPpal.Panel1
        '
        Me.splPpal.Panel1.Controls.Add(Me.Label1)
        Me.splPpal.Panel1.Controls.Add(Me.ucFechaAmigable)
        '
        'splPpal.Panel2
        '
        Me.splPpal.Panel2.Controls.Add(Me.GroupBox1)
        Me.splPpal.Size = New System.Drawing.Size(970, 494)
        Me.splPpal.SplitterDistance = 40
        Me.splPpal.TabIndex = 21
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(13, 12)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(151, 13)
        Me.Label1.TabIndex = 22
        Me.Label1.Text = "Filtro Finalizadas - Vencimiento"
        '
        'ucFechaAmigable
        '
        Me.ucFechaAmigable.Location = New System.Drawing.Point(173, 3)
        Me.ucFechaAmigable.Name = "ucFechaAmigable"
        Me.ucFechaAmigable.Size = New System.Drawing.Size(196, 36)
        Me.ucFechaAmigable.TabIndex = 0
        '
        'btnBuscar
        '
        Me.btnBuscar.Image = CType(resources.GetObject("btnBuscar.Image"), System.Drawing.Image)
        Me.btnBuscar.Location = New System.Drawing.Point(765, 7)
        Me.btnBuscar.Name = "btnBuscar"
        Me.btnBuscar.Size = New System.Drawing.Size(30, 31)
        Me.btnBuscar.TabIndex = 19
        Me.btnBuscar.UseVisualStyleBackColor = True
        '
        'lklConflicto
        '
        Me.lklConflicto.AutoSize = True
        Me.lklConflicto.BackColor = System.Drawing.Color.Transparent
        Me.lklConflicto.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lklConflicto.ForeColor = System.Drawing.Color.Black
        Me.lklConflicto.LinkColor = System.Drawing.Color.Black
        Me.lklConflicto.Location = New System.Drawing.Point(183, 12)
        Me.lklConflicto.Name = "lklConflicto"
        Me.lklConflicto.Size = New System.Drawing.Size(83, 15)
        Me.lklConflicto.TabIndex = 11
        Me.lklConflicto.TabStop = True
        Me.lklConflicto.Text = "CONFLICTO"
        '
        'lklProcesando
        '
        Me.lklProcesando.AutoSize = True
        Me.lklProcesando.BackColor = System.Drawing.Color.Transparent
        Me.lklProcesando.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lklProcesando.ForeColor = System.Drawing.Color.Black
        Me.lklProcesando.LinkColor = System.Drawing.Color.Black
        Me.lklProcesando.Location = New System.Drawing.Point(76, 12)
        Me.lklProcesando.Name = "lklProcesando"
        Me.lklProcesando.Size = New System.Drawing.Size(101, 15)
        Me.lklProcesando.TabIndex = 8
        Me.lklProcesando.TabStop = True
        Me.lklProcesando.Text = "PROCESANDO"
        '
        'lklFinalizada
        '
        Me.lklFinalizada.AutoSize = True
        Me.lklFinalizada.BackColor = System.Drawing.Color.Transparent
        Me.lklFinalizada.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lklFinalizada.ForeColor = System.Drawing.Color.Black
        Me.lklFinalizada.LinkColor = System.Drawing.Color.Black
        Me.lklFinalizada.Location = New System.Drawing.Point(272, 12)
        Me.lklFinalizada.Name = "lklFinalizada"
        Me.lklFinalizada.Size = New System.Drawing.Size(83, 15)
        Me.lklFinalizada.TabIndex = 9
        Me.lklFinalizada.TabStop = True
        Me.lklFinalizada.Text = "FINALIZADA"
        '
        'btnNuevaTarea
        '
        Me.btnNuevaTarea.Image = My.Resources.Resources.add
        Me.btnNuevaTarea.Location = New System.Drawing.Point(801, 7)
        Me.btnNuevaTarea.Name = "btnNuevaTarea"
        Me.btnNuevaTarea.Size = New System.Drawing.Size(98, 31)
        Me.btnNuevaTarea.TabIndex = 20
        Me.btnNuevaTarea.Text = "Nueva Tarea"
        Me.btnNuevaTarea.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnNuevaTarea.UseVisualStyleBackColor = True
        '
        'lklIniciada
        '
        Me.lklIniciada.AutoSize = True
        Me.lklIniciada.BackColor = System.Drawing.Color.Transparent
        Me.lklIniciada.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lklIniciada.ForeColor = System.Drawing.Color.Black
        Me.lklIniciada.LinkColor = System.Drawing.Color.Black
        Me.lklIniciada.Location = New System.Drawing.Point(6, 12)
        Me.lklIniciada.Name = "lklIniciada"
        Me.lklIniciada.Size = New System.Drawing.Size(64, 15)
        Me.lklIniciada.TabIndex = 7
        Me.lklIniciada.TabStop = True
        Me.lklIniciada.Text = "INICIADA"
        '
        'cbxTareaCategoria
        '
        Me.cbxTareaCategoria.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbxTareaCategoria.FormattingEnabled = True
        Me.cbxTareaCategoria.Location = New System.Drawing.Point(481, 13)
        Me.cbxTareaCategoria.Name = "cbxTareaCategoria"
        Me.cbxTareaCategoria.Size = New System.Drawing.Size(278, 21)
        Me.cbxTareaCategoria.TabIndex = 22
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.lklIniciada)
        Me.GroupBox2.Controls.Add(Me.lklProcesando)
        Me.GroupBox2.Controls.Add(Me.lklConflicto)
        Me.GroupBox2.Controls.Add(Me.lklFinalizada)
        Me.GroupBox2.Location = New System.Drawing.Point(112, 2)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(363, 56)
        Me.GroupBox2.TabIndex = 23
        Me.GroupBox2.TabStop = False
        '
        'FrmAdmTareas
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(984, 561)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.cbxTareaCategoria)
        Me.Controls.Add(Me.btnNuevaTarea)
        Me.Controls.Add(Me.gbxUsuario)
        Me.Controls.Add(Me.splPpal)
        Me.Controls.Add(Me.btnBuscar)
        Me.MinimumSize = New System.Drawing.Size(1000, 600)
        Me.Name = "FrmAdmTareas"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Administrador de Tareas"
        Me.GroupBox1.ResumeLayout(False)
        CType(Me.dgvTareas, System.ComponentModel.ISupportInitialize).EndInit()
        Me.cmsTareas.ResumeLayout(False)
        Me.gbxUsuario.ResumeLayout(False)
        Me.gbxUsuario.PerformLayout()
        Me.splPpal.Panel1.ResumeLayout(False)
        Me.splPpal.Panel1.PerformLayout()
        Me.splPpal.Panel2.ResumeLayout(False)
        CType(Me.splPpal, System.ComponentModel.ISupportInitialize).EndInit()
        Me.splPpal.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents GroupBox1 As Windows.Forms.GroupBox
    Protected Friend WithEvents dgvTareas As Windows.Forms.DataGridView
    Friend WithEvents cmsTareas As Windows.Forms.ContextMenuStrip
    Protected Friend WithEvents btnGestionCliente As Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolTip1 As Windows.Forms.ToolTip
    Friend WithEvents lblCantTareas As Windows.Forms.Label
    Friend WithEvents lblVencidas As Windows.Forms.Label
    Friend WithEvents GridFinder1 As modFunciones.GridFinder
    Friend WithEvents gbxUsuario As Windows.Forms.GroupBox
    Friend WithEvents rbtRegistradas As Windows.Forms.RadioButton
    Friend WithEvents rbtAsignadas As Windows.Forms.RadioButton
    Friend WithEvents splPpal As Windows.Forms.SplitContainer
    Friend WithEvents ucFechaAmigable As UC_FechaAmigable.UcFechaAmigable
    Friend WithEvents Label1 As Windows.Forms.Label
    Friend WithEvents btnBuscar As Windows.Forms.Button
    Friend WithEvents lklConflicto As Windows.Forms.LinkLabel
    Friend WithEvents lklProcesando As Windows.Forms.LinkLabel
    Friend WithEvents lklFinalizada As Windows.Forms.LinkLabel
    Friend WithEvents btnNuevaTarea As Windows.Forms.Button
    Friend WithEvents lklIniciada As Windows.Forms.LinkLabel
    Friend WithEvents cbxTareaCategoria As Windows.Forms.ComboBox
    Friend WithEvents GroupBox2 As Windows.Forms.GroupBox
    Protected Friend WithEvents btnVerDiáologos As Windows.Forms.ToolStripMenuItem
    Friend WithEvents descripcionCom As Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents fechaCol As Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colFechaHoea As Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colFechaHoraTarea As Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents fechaFinCol As Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents telefonoCol As Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colRegistro As Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColAsingado As Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColSucursal As Windows.Forms.DataGridViewTextBoxColumn
End Class
