<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmComunicacionCategoria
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
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.txtCategoria = New System.Windows.Forms.TextBox()
        Me.dgvComCat = New System.Windows.Forms.DataGridView()
        Me.idDataGridView = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.EstadoFila = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.descripcion = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.pertenece = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cmsBajas = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.btnHabilitarEstado = New System.Windows.Forms.ToolStripMenuItem()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.tbcCategoriaComunicacion = New System.Windows.Forms.TabControl()
        Me.tbpPrincipal = New System.Windows.Forms.TabPage()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.gbxRol = New System.Windows.Forms.GroupBox()
        Me.btnRolAgregar = New System.Windows.Forms.Button()
        Me.cbxRol = New Telerik.WinControls.UI.RadDropDownList()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.dgvRoles = New System.Windows.Forms.DataGridView()
        Me.colRol = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colRolQuitar = New System.Windows.Forms.DataGridViewImageColumn()
        Me.cbxPertenece = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.btnNuevo = New System.Windows.Forms.ToolStripButton()
        Me.btnEditar = New System.Windows.Forms.ToolStripButton()
        Me.btnGuardar = New System.Windows.Forms.ToolStripButton()
        Me.btnEliminar = New System.Windows.Forms.ToolStripButton()
        Me.btnCancelar = New System.Windows.Forms.ToolStripButton()
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.chkEliminados = New System.Windows.Forms.CheckBox()
        Me.tsBuscar = New System.Windows.Forms.ToolStrip()
        Me.lblBuscar = New System.Windows.Forms.ToolStripLabel()
        Me.txtNombreBus = New System.Windows.Forms.ToolStripTextBox()
        Me.btnBuscar = New System.Windows.Forms.ToolStripButton()
        CType(Me.dgvComCat, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.cmsBajas.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.tbcCategoriaComunicacion.SuspendLayout()
        Me.tbpPrincipal.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.gbxRol.SuspendLayout()
        CType(Me.cbxRol, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvRoles, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip1.SuspendLayout()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tsBuscar.SuspendLayout()
        Me.SuspendLayout()
        '
        'txtCategoria
        '
        Me.txtCategoria.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtCategoria.Location = New System.Drawing.Point(98, 3)
        Me.txtCategoria.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.txtCategoria.Name = "txtCategoria"
        Me.txtCategoria.Size = New System.Drawing.Size(154, 22)
        Me.txtCategoria.TabIndex = 1
        '
        'dgvComCat
        '
        Me.dgvComCat.AllowUserToAddRows = False
        Me.dgvComCat.AllowUserToDeleteRows = False
        Me.dgvComCat.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.dgvComCat.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.dgvComCat.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.dgvComCat.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.idDataGridView, Me.EstadoFila, Me.descripcion, Me.pertenece})
        Me.dgvComCat.ContextMenuStrip = Me.cmsBajas
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(84, Byte), Integer), CType(CType(84, Byte), Integer), CType(CType(84, Byte), Integer))
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(204, Byte), Integer), CType(CType(0, Byte), Integer))
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvComCat.DefaultCellStyle = DataGridViewCellStyle1
        Me.dgvComCat.Location = New System.Drawing.Point(3, 49)
        Me.dgvComCat.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.dgvComCat.Name = "dgvComCat"
        Me.dgvComCat.ReadOnly = True
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(48, Byte), Integer), CType(CType(48, Byte), Integer))
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(204, Byte), Integer), CType(CType(0, Byte), Integer))
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvComCat.RowHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.dgvComCat.RowHeadersVisible = False
        Me.dgvComCat.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvComCat.Size = New System.Drawing.Size(453, 173)
        Me.dgvComCat.TabIndex = 6
        '
        'idDataGridView
        '
        Me.idDataGridView.DataPropertyName = "id"
        Me.idDataGridView.HeaderText = "Id"
        Me.idDataGridView.Name = "idDataGridView"
        Me.idDataGridView.ReadOnly = True
        Me.idDataGridView.Visible = False
        '
        'EstadoFila
        '
        Me.EstadoFila.DataPropertyName = "EstadoFila"
        Me.EstadoFila.HeaderText = "EstadoFila"
        Me.EstadoFila.Name = "EstadoFila"
        Me.EstadoFila.ReadOnly = True
        Me.EstadoFila.Visible = False
        '
        'descripcion
        '
        Me.descripcion.DataPropertyName = "descripcion"
        Me.descripcion.HeaderText = "Descripción"
        Me.descripcion.Name = "descripcion"
        Me.descripcion.ReadOnly = True
        Me.descripcion.Width = 250
        '
        'pertenece
        '
        Me.pertenece.DataPropertyName = "pertenece"
        Me.pertenece.HeaderText = "Pertenece"
        Me.pertenece.Name = "pertenece"
        Me.pertenece.ReadOnly = True
        Me.pertenece.Width = 190
        '
        'cmsBajas
        '
        Me.cmsBajas.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnHabilitarEstado})
        Me.cmsBajas.Name = "cmsBajas"
        Me.cmsBajas.Size = New System.Drawing.Size(177, 26)
        '
        'btnHabilitarEstado
        '
        Me.btnHabilitarEstado.Image = My.Resources.add
        Me.btnHabilitarEstado.Name = "btnHabilitarEstado"
        Me.btnHabilitarEstado.Size = New System.Drawing.Size(176, 22)
        Me.btnHabilitarEstado.Text = "Reactivar Categoría"
        '
        'Panel1
        '
        Me.Panel1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel1.Controls.Add(Me.tbcCategoriaComunicacion)
        Me.Panel1.Controls.Add(Me.ToolStrip1)
        Me.Panel1.Location = New System.Drawing.Point(7, 228)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(449, 243)
        Me.Panel1.TabIndex = 7
        '
        'tbcCategoriaComunicacion
        '
        Me.tbcCategoriaComunicacion.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.tbcCategoriaComunicacion.Controls.Add(Me.tbpPrincipal)
        Me.tbcCategoriaComunicacion.Location = New System.Drawing.Point(0, 26)
        Me.tbcCategoriaComunicacion.Name = "tbcCategoriaComunicacion"
        Me.tbcCategoriaComunicacion.SelectedIndex = 0
        Me.tbcCategoriaComunicacion.Size = New System.Drawing.Size(446, 217)
        Me.tbcCategoriaComunicacion.TabIndex = 1
        '
        'tbpPrincipal
        '
        Me.tbpPrincipal.Controls.Add(Me.Panel2)
        Me.tbpPrincipal.Location = New System.Drawing.Point(4, 23)
        Me.tbpPrincipal.Name = "tbpPrincipal"
        Me.tbpPrincipal.Padding = New System.Windows.Forms.Padding(3)
        Me.tbpPrincipal.Size = New System.Drawing.Size(438, 190)
        Me.tbpPrincipal.TabIndex = 0
        Me.tbpPrincipal.Text = "Principal"
        Me.tbpPrincipal.UseVisualStyleBackColor = True
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Controls.Add(Me.gbxRol)
        Me.Panel2.Controls.Add(Me.dgvRoles)
        Me.Panel2.Controls.Add(Me.cbxPertenece)
        Me.Panel2.Controls.Add(Me.Label2)
        Me.Panel2.Controls.Add(Me.txtCategoria)
        Me.Panel2.Controls.Add(Me.Label1)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(3, 3)
        Me.Panel2.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(432, 184)
        Me.Panel2.TabIndex = 0
        '
        'gbxRol
        '
        Me.gbxRol.Controls.Add(Me.btnRolAgregar)
        Me.gbxRol.Controls.Add(Me.cbxRol)
        Me.gbxRol.Controls.Add(Me.Label5)
        Me.gbxRol.Location = New System.Drawing.Point(7, 53)
        Me.gbxRol.Name = "gbxRol"
        Me.gbxRol.Size = New System.Drawing.Size(416, 45)
        Me.gbxRol.TabIndex = 88
        Me.gbxRol.TabStop = False
        Me.gbxRol.Text = "Agregar Rol"
        '
        'btnRolAgregar
        '
        Me.btnRolAgregar.Location = New System.Drawing.Point(375, 12)
        Me.btnRolAgregar.Name = "btnRolAgregar"
        Me.btnRolAgregar.Size = New System.Drawing.Size(30, 30)
        Me.btnRolAgregar.TabIndex = 1
        Me.btnRolAgregar.UseVisualStyleBackColor = True
        '
        'cbxRol
        '
        Me.cbxRol.Location = New System.Drawing.Point(57, 17)
        Me.cbxRol.Name = "cbxRol"
        '
        '
        '
        Me.cbxRol.RootElement.ControlBounds = New System.Drawing.Rectangle(57, 17, 125, 20)
        Me.cbxRol.RootElement.StretchVertically = True
        Me.cbxRol.Size = New System.Drawing.Size(312, 20)
        Me.cbxRol.TabIndex = 0
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(25, 20)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(31, 14)
        Me.Label5.TabIndex = 0
        Me.Label5.Text = "Rol:"
        '
        'dgvRoles
        '
        Me.dgvRoles.AllowUserToAddRows = False
        Me.dgvRoles.AllowUserToDeleteRows = False
        Me.dgvRoles.AllowUserToResizeRows = False
        Me.dgvRoles.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.dgvRoles.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.dgvRoles.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvRoles.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colRol, Me.colRolQuitar})
        Me.dgvRoles.Location = New System.Drawing.Point(7, 102)
        Me.dgvRoles.MultiSelect = False
        Me.dgvRoles.Name = "dgvRoles"
        Me.dgvRoles.ReadOnly = True
        Me.dgvRoles.RowHeadersVisible = False
        Me.dgvRoles.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvRoles.Size = New System.Drawing.Size(416, 77)
        Me.dgvRoles.TabIndex = 89
        '
        'colRol
        '
        Me.colRol.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.colRol.DataPropertyName = "vRol"
        Me.colRol.HeaderText = "Rol"
        Me.colRol.Name = "colRol"
        Me.colRol.ReadOnly = True
        '
        'colRolQuitar
        '
        Me.colRolQuitar.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.colRolQuitar.HeaderText = "Quitar"
        Me.colRolQuitar.Name = "colRolQuitar"
        Me.colRolQuitar.ReadOnly = True
        Me.colRolQuitar.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.colRolQuitar.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.colRolQuitar.Width = 71
        '
        'cbxPertenece
        '
        Me.cbxPertenece.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbxPertenece.FormattingEnabled = True
        Me.cbxPertenece.Location = New System.Drawing.Point(98, 28)
        Me.cbxPertenece.Name = "cbxPertenece"
        Me.cbxPertenece.Size = New System.Drawing.Size(154, 22)
        Me.cbxPertenece.TabIndex = 87
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(204, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label2.Location = New System.Drawing.Point(1, 30)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(87, 16)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Pertenece:"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(204, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label1.Location = New System.Drawing.Point(4, 4)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(84, 16)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Categoría:"
        '
        'ToolStrip1
        '
        Me.ToolStrip1.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnNuevo, Me.btnEditar, Me.btnGuardar, Me.btnEliminar, Me.btnCancelar})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(449, 25)
        Me.ToolStrip1.TabIndex = 0
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'btnNuevo
        '
        Me.btnNuevo.Image = My.Resources.add
        Me.btnNuevo.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnNuevo.Name = "btnNuevo"
        Me.btnNuevo.Size = New System.Drawing.Size(62, 22)
        Me.btnNuevo.Text = "Nuevo"
        Me.btnNuevo.ToolTipText = "presione Ctrl+N para agregar un nuevo registro"
        '
        'btnEditar
        '
        Me.btnEditar.Image = My.Resources.modif
        Me.btnEditar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnEditar.Name = "btnEditar"
        Me.btnEditar.Size = New System.Drawing.Size(78, 22)
        Me.btnEditar.Text = "Modificar"
        '
        'btnGuardar
        '
        Me.btnGuardar.Image = My.Resources.disk
        Me.btnGuardar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnGuardar.Name = "btnGuardar"
        Me.btnGuardar.Size = New System.Drawing.Size(69, 22)
        Me.btnGuardar.Text = "Guardar"
        '
        'btnEliminar
        '
        Me.btnEliminar.Image = My.Resources.borrar
        Me.btnEliminar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnEliminar.Name = "btnEliminar"
        Me.btnEliminar.Size = New System.Drawing.Size(86, 22)
        Me.btnEliminar.Text = "Dar de Baja"
        '
        'btnCancelar
        '
        Me.btnCancelar.Image = My.Resources.cross
        Me.btnCancelar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnCancelar.Name = "btnCancelar"
        Me.btnCancelar.Size = New System.Drawing.Size(73, 22)
        Me.btnCancelar.Text = "Cancelar"
        '
        'ErrorProvider1
        '
        Me.ErrorProvider1.ContainerControl = Me
        '
        'chkEliminados
        '
        Me.chkEliminados.AutoSize = True
        Me.chkEliminados.Location = New System.Drawing.Point(3, 28)
        Me.chkEliminados.Name = "chkEliminados"
        Me.chkEliminados.Size = New System.Drawing.Size(135, 18)
        Me.chkEliminados.TabIndex = 9
        Me.chkEliminados.Text = "Mostrar Inactivas"
        Me.chkEliminados.UseVisualStyleBackColor = True
        '
        'tsBuscar
        '
        Me.tsBuscar.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.tsBuscar.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.lblBuscar, Me.txtNombreBus, Me.btnBuscar})
        Me.tsBuscar.Location = New System.Drawing.Point(0, 0)
        Me.tsBuscar.Name = "tsBuscar"
        Me.tsBuscar.Size = New System.Drawing.Size(462, 25)
        Me.tsBuscar.TabIndex = 8
        '
        'lblBuscar
        '
        Me.lblBuscar.Name = "lblBuscar"
        Me.lblBuscar.Size = New System.Drawing.Size(45, 22)
        Me.lblBuscar.Text = "Buscar:"
        '
        'txtNombreBus
        '
        Me.txtNombreBus.AutoSize = False
        Me.txtNombreBus.Name = "txtNombreBus"
        Me.txtNombreBus.Size = New System.Drawing.Size(300, 23)
        '
        'btnBuscar
        '
        Me.btnBuscar.Name = "btnBuscar"
        Me.btnBuscar.Size = New System.Drawing.Size(23, 22)
        '
        'FrmComunicacionCategoria
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(48, Byte), Integer), CType(CType(48, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(462, 483)
        Me.Controls.Add(Me.chkEliminados)
        Me.Controls.Add(Me.tsBuscar)
        Me.Controls.Add(Me.dgvComCat)
        Me.Controls.Add(Me.Panel1)
        Me.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.MaximizeBox = False
        Me.MinimumSize = New System.Drawing.Size(450, 421)
        Me.Name = "FrmComunicacionCategoria"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Categorías de Comunicación"
        CType(Me.dgvComCat, System.ComponentModel.ISupportInitialize).EndInit()
        Me.cmsBajas.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.tbcCategoriaComunicacion.ResumeLayout(False)
        Me.tbpPrincipal.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.gbxRol.ResumeLayout(False)
        Me.gbxRol.PerformLayout()
        CType(Me.cbxRol, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvRoles, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tsBuscar.ResumeLayout(False)
        Me.tsBuscar.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents txtCategoria As System.Windows.Forms.TextBox
    Friend WithEvents dgvComCat As System.Windows.Forms.DataGridView
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents btnNuevo As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnEditar As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnGuardar As System.Windows.Forms.ToolStripButton
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cbxPertenece As System.Windows.Forms.ComboBox
    Friend WithEvents btnEliminar As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnCancelar As System.Windows.Forms.ToolStripButton
    Friend WithEvents ErrorProvider1 As System.Windows.Forms.ErrorProvider
    Friend WithEvents tbcCategoriaComunicacion As System.Windows.Forms.TabControl
    Friend WithEvents tbpPrincipal As System.Windows.Forms.TabPage
    Friend WithEvents chkEliminados As System.Windows.Forms.CheckBox
    Friend WithEvents tsBuscar As System.Windows.Forms.ToolStrip
    Friend WithEvents lblBuscar As System.Windows.Forms.ToolStripLabel
    Friend WithEvents txtNombreBus As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents btnBuscar As System.Windows.Forms.ToolStripButton
    Friend WithEvents idDataGridView As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents EstadoFila As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents descripcion As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents pertenece As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents gbxRol As System.Windows.Forms.GroupBox
    Friend WithEvents btnRolAgregar As System.Windows.Forms.Button
    Private WithEvents cbxRol As Telerik.WinControls.UI.RadDropDownList
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents dgvRoles As System.Windows.Forms.DataGridView
    Friend WithEvents colRol As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colRolQuitar As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents cmsBajas As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents btnHabilitarEstado As System.Windows.Forms.ToolStripMenuItem
End Class
