<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmComunicacionEstado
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
        Me.spcTodo = New System.Windows.Forms.SplitContainer()
        Me.RadCheckedDropDownList1 = New Telerik.WinControls.UI.RadCheckedDropDownList()
        Me.chkEliminados = New System.Windows.Forms.CheckBox()
        Me.tsBuscar = New System.Windows.Forms.ToolStrip()
        Me.lblBuscar = New System.Windows.Forms.ToolStripLabel()
        Me.txtNombreBus = New System.Windows.Forms.ToolStripTextBox()
        Me.btnBuscar = New System.Windows.Forms.ToolStripButton()
        Me.dgvComunicacion_estado = New System.Windows.Forms.DataGridView()
        Me.colId = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colNombre = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colDescripcion = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colCerrar = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cmsBajas = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.btnHabilitarEstado = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsComunicacion_estado = New System.Windows.Forms.ToolStrip()
        Me.btnNuevo = New System.Windows.Forms.ToolStripButton()
        Me.btnModificar = New System.Windows.Forms.ToolStripButton()
        Me.btnEliminar = New System.Windows.Forms.ToolStripButton()
        Me.btnGuardar = New System.Windows.Forms.ToolStripButton()
        Me.btnCancelar = New System.Windows.Forms.ToolStripButton()
        Me.gbxComunicacion_estado = New System.Windows.Forms.GroupBox()
        Me.lblnombre = New System.Windows.Forms.Label()
        Me.txtNombre = New System.Windows.Forms.TextBox()
        Me.lbldescripcion = New System.Windows.Forms.Label()
        Me.txtDescripcion = New System.Windows.Forms.TextBox()
        Me.lblcerrar = New System.Windows.Forms.Label()
        Me.chkCerrar = New System.Windows.Forms.CheckBox()
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        CType(Me.spcTodo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.spcTodo.Panel1.SuspendLayout()
        Me.spcTodo.Panel2.SuspendLayout()
        Me.spcTodo.SuspendLayout()
        CType(Me.RadCheckedDropDownList1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tsBuscar.SuspendLayout()
        CType(Me.dgvComunicacion_estado, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.cmsBajas.SuspendLayout()
        Me.tsComunicacion_estado.SuspendLayout()
        Me.gbxComunicacion_estado.SuspendLayout()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'spcTodo
        '
        Me.spcTodo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.spcTodo.Location = New System.Drawing.Point(0, 0)
        Me.spcTodo.Name = "spcTodo"
        Me.spcTodo.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'spcTodo.Panel1
        '
        Me.spcTodo.Panel1.Controls.Add(Me.RadCheckedDropDownList1)
        Me.spcTodo.Panel1.Controls.Add(Me.chkEliminados)
        Me.spcTodo.Panel1.Controls.Add(Me.tsBuscar)
        Me.spcTodo.Panel1.Controls.Add(Me.dgvComunicacion_estado)
        '
        'spcTodo.Panel2
        '
        Me.spcTodo.Panel2.Controls.Add(Me.tsComunicacion_estado)
        Me.spcTodo.Panel2.Controls.Add(Me.gbxComunicacion_estado)
        Me.spcTodo.Size = New System.Drawing.Size(402, 561)
        Me.spcTodo.SplitterDistance = 380
        Me.spcTodo.SplitterWidth = 8
        Me.spcTodo.TabIndex = 0
        '
        'RadCheckedDropDownList1
        '
        Me.RadCheckedDropDownList1.Location = New System.Drawing.Point(231, 29)
        Me.RadCheckedDropDownList1.Name = "RadCheckedDropDownList1"
        Me.RadCheckedDropDownList1.Size = New System.Drawing.Size(125, 20)
        Me.RadCheckedDropDownList1.TabIndex = 7
        '
        'chkEliminados
        '
        Me.chkEliminados.AutoSize = True
        Me.chkEliminados.Location = New System.Drawing.Point(10, 28)
        Me.chkEliminados.Name = "chkEliminados"
        Me.chkEliminados.Size = New System.Drawing.Size(107, 17)
        Me.chkEliminados.TabIndex = 6
        Me.chkEliminados.Text = "Mostrar Inactivas"
        Me.chkEliminados.UseVisualStyleBackColor = True
        '
        'tsBuscar
        '
        Me.tsBuscar.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.tsBuscar.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.lblBuscar, Me.txtNombreBus, Me.btnBuscar})
        Me.tsBuscar.Location = New System.Drawing.Point(0, 0)
        Me.tsBuscar.Name = "tsBuscar"
        Me.tsBuscar.Size = New System.Drawing.Size(402, 25)
        Me.tsBuscar.TabIndex = 1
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
        'dgvComunicacion_estado
        '
        Me.dgvComunicacion_estado.AllowUserToAddRows = False
        Me.dgvComunicacion_estado.AllowUserToDeleteRows = False
        Me.dgvComunicacion_estado.AllowUserToResizeRows = False
        Me.dgvComunicacion_estado.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.dgvComunicacion_estado.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colId, Me.colNombre, Me.colDescripcion, Me.colCerrar})
        Me.dgvComunicacion_estado.ContextMenuStrip = Me.cmsBajas
        Me.dgvComunicacion_estado.Location = New System.Drawing.Point(10, 49)
        Me.dgvComunicacion_estado.MultiSelect = False
        Me.dgvComunicacion_estado.Name = "dgvComunicacion_estado"
        Me.dgvComunicacion_estado.ReadOnly = True
        Me.dgvComunicacion_estado.RowHeadersVisible = False
        Me.dgvComunicacion_estado.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvComunicacion_estado.Size = New System.Drawing.Size(382, 308)
        Me.dgvComunicacion_estado.TabIndex = 5
        '
        'colId
        '
        Me.colId.DataPropertyName = "id"
        Me.colId.HeaderText = "Id"
        Me.colId.Name = "colId"
        Me.colId.ReadOnly = True
        Me.colId.Visible = False
        '
        'colNombre
        '
        Me.colNombre.DataPropertyName = "nombre"
        Me.colNombre.HeaderText = "Nombre"
        Me.colNombre.Name = "colNombre"
        Me.colNombre.ReadOnly = True
        Me.colNombre.Width = 150
        '
        'colDescripcion
        '
        Me.colDescripcion.DataPropertyName = "descripcion"
        Me.colDescripcion.HeaderText = "Descripcion"
        Me.colDescripcion.Name = "colDescripcion"
        Me.colDescripcion.ReadOnly = True
        Me.colDescripcion.Width = 175
        '
        'colCerrar
        '
        Me.colCerrar.DataPropertyName = "cierraComunicacion"
        Me.colCerrar.HeaderText = "Cerrar"
        Me.colCerrar.Name = "colCerrar"
        Me.colCerrar.ReadOnly = True
        Me.colCerrar.Width = 50
        '
        'cmsBajas
        '
        Me.cmsBajas.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnHabilitarEstado})
        Me.cmsBajas.Name = "cmsBajas"
        Me.cmsBajas.Size = New System.Drawing.Size(161, 26)
        '
        'btnHabilitarEstado
        '
        Me.btnHabilitarEstado.Image = Global.modComunicacion.My.Resources.Resources.add
        Me.btnHabilitarEstado.Name = "btnHabilitarEstado"
        Me.btnHabilitarEstado.Size = New System.Drawing.Size(160, 22)
        Me.btnHabilitarEstado.Text = "Reactivar Estado"
        '
        'tsComunicacion_estado
        '
        Me.tsComunicacion_estado.AutoSize = False
        Me.tsComunicacion_estado.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.tsComunicacion_estado.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnNuevo, Me.btnModificar, Me.btnEliminar, Me.btnGuardar, Me.btnCancelar})
        Me.tsComunicacion_estado.Location = New System.Drawing.Point(0, 0)
        Me.tsComunicacion_estado.Name = "tsComunicacion_estado"
        Me.tsComunicacion_estado.Size = New System.Drawing.Size(402, 25)
        Me.tsComunicacion_estado.TabIndex = 6
        '
        'btnNuevo
        '
        Me.btnNuevo.Name = "btnNuevo"
        Me.btnNuevo.Size = New System.Drawing.Size(46, 22)
        Me.btnNuevo.Text = "Nuevo"
        Me.btnNuevo.ToolTipText = "Nuevo"
        '
        'btnModificar
        '
        Me.btnModificar.Name = "btnModificar"
        Me.btnModificar.Size = New System.Drawing.Size(62, 22)
        Me.btnModificar.Text = "Modificar"
        Me.btnModificar.ToolTipText = "Modificar"
        '
        'btnEliminar
        '
        Me.btnEliminar.Name = "btnEliminar"
        Me.btnEliminar.Size = New System.Drawing.Size(70, 22)
        Me.btnEliminar.Text = "Dar de Baja"
        Me.btnEliminar.ToolTipText = "Eliminar"
        '
        'btnGuardar
        '
        Me.btnGuardar.Name = "btnGuardar"
        Me.btnGuardar.Size = New System.Drawing.Size(53, 22)
        Me.btnGuardar.Text = "Guardar"
        Me.btnGuardar.ToolTipText = "Guardar"
        '
        'btnCancelar
        '
        Me.btnCancelar.Name = "btnCancelar"
        Me.btnCancelar.Size = New System.Drawing.Size(57, 22)
        Me.btnCancelar.Text = "Cancelar"
        Me.btnCancelar.ToolTipText = "Cancelar"
        '
        'gbxComunicacion_estado
        '
        Me.gbxComunicacion_estado.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.gbxComunicacion_estado.Controls.Add(Me.lblnombre)
        Me.gbxComunicacion_estado.Controls.Add(Me.txtNombre)
        Me.gbxComunicacion_estado.Controls.Add(Me.lbldescripcion)
        Me.gbxComunicacion_estado.Controls.Add(Me.txtDescripcion)
        Me.gbxComunicacion_estado.Controls.Add(Me.lblcerrar)
        Me.gbxComunicacion_estado.Controls.Add(Me.chkCerrar)
        Me.gbxComunicacion_estado.Location = New System.Drawing.Point(10, 35)
        Me.gbxComunicacion_estado.Name = "gbxComunicacion_estado"
        Me.gbxComunicacion_estado.Size = New System.Drawing.Size(382, 90)
        Me.gbxComunicacion_estado.TabIndex = 7
        Me.gbxComunicacion_estado.TabStop = False
        Me.gbxComunicacion_estado.Text = "Estado"
        '
        'lblnombre
        '
        Me.lblnombre.Location = New System.Drawing.Point(10, 32)
        Me.lblnombre.Name = "lblnombre"
        Me.lblnombre.Size = New System.Drawing.Size(51, 23)
        Me.lblnombre.TabIndex = 10
        Me.lblnombre.Text = "Nombre:"
        Me.lblnombre.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtNombre
        '
        Me.txtNombre.Location = New System.Drawing.Point(77, 34)
        Me.txtNombre.Name = "txtNombre"
        Me.txtNombre.Size = New System.Drawing.Size(240, 20)
        Me.txtNombre.TabIndex = 11
        '
        'lbldescripcion
        '
        Me.lbldescripcion.Location = New System.Drawing.Point(10, 62)
        Me.lbldescripcion.Name = "lbldescripcion"
        Me.lbldescripcion.Size = New System.Drawing.Size(67, 23)
        Me.lbldescripcion.TabIndex = 12
        Me.lbldescripcion.Text = "Descripcion:"
        Me.lbldescripcion.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtDescripcion
        '
        Me.txtDescripcion.Location = New System.Drawing.Point(77, 64)
        Me.txtDescripcion.Name = "txtDescripcion"
        Me.txtDescripcion.Size = New System.Drawing.Size(240, 20)
        Me.txtDescripcion.TabIndex = 13
        '
        'lblcerrar
        '
        Me.lblcerrar.Location = New System.Drawing.Point(320, 62)
        Me.lblcerrar.Name = "lblcerrar"
        Me.lblcerrar.Size = New System.Drawing.Size(40, 23)
        Me.lblcerrar.TabIndex = 14
        Me.lblcerrar.Text = "Cerrar:"
        Me.lblcerrar.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'chkCerrar
        '
        Me.chkCerrar.Location = New System.Drawing.Point(363, 62)
        Me.chkCerrar.Name = "chkCerrar"
        Me.chkCerrar.Size = New System.Drawing.Size(13, 24)
        Me.chkCerrar.TabIndex = 15
        '
        'ErrorProvider1
        '
        Me.ErrorProvider1.ContainerControl = Me
        '
        'FrmComunicacionEstado
        '
        Me.ClientSize = New System.Drawing.Size(402, 561)
        Me.Controls.Add(Me.spcTodo)
        Me.Name = "FrmComunicacionEstado"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Administrar Estados"
        Me.spcTodo.Panel1.ResumeLayout(False)
        Me.spcTodo.Panel1.PerformLayout()
        Me.spcTodo.Panel2.ResumeLayout(False)
        CType(Me.spcTodo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.spcTodo.ResumeLayout(False)
        CType(Me.RadCheckedDropDownList1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tsBuscar.ResumeLayout(False)
        Me.tsBuscar.PerformLayout()
        CType(Me.dgvComunicacion_estado, System.ComponentModel.ISupportInitialize).EndInit()
        Me.cmsBajas.ResumeLayout(False)
        Me.tsComunicacion_estado.ResumeLayout(False)
        Me.tsComunicacion_estado.PerformLayout()
        Me.gbxComunicacion_estado.ResumeLayout(False)
        Me.gbxComunicacion_estado.PerformLayout()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents spcTodo As System.Windows.Forms.SplitContainer
    Friend WithEvents tsBuscar As System.Windows.Forms.ToolStrip
    Friend WithEvents lblBuscar As System.Windows.Forms.ToolStripLabel
    Friend WithEvents txtNombreBus As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents btnBuscar As System.Windows.Forms.ToolStripButton
    Friend WithEvents dgvComunicacion_estado As System.Windows.Forms.DataGridView
    Friend WithEvents tsComunicacion_estado As System.Windows.Forms.ToolStrip
    Friend WithEvents btnNuevo As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnModificar As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnEliminar As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnGuardar As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnCancelar As System.Windows.Forms.ToolStripButton
    Friend WithEvents gbxComunicacion_estado As System.Windows.Forms.GroupBox
    Friend WithEvents lblnombre As System.Windows.Forms.Label
    Friend WithEvents txtNombre As System.Windows.Forms.TextBox
    Friend WithEvents lbldescripcion As System.Windows.Forms.Label
    Friend WithEvents txtDescripcion As System.Windows.Forms.TextBox
    Friend WithEvents lblcerrar As System.Windows.Forms.Label
    Friend WithEvents chkCerrar As System.Windows.Forms.CheckBox
    Friend WithEvents ErrorProvider1 As System.Windows.Forms.ErrorProvider
    Friend WithEvents chkEliminados As System.Windows.Forms.CheckBox
    Friend WithEvents btnHabilitarEstado As ToolStripMenuItem
    Friend WithEvents cmsBajas As ContextMenuStrip
    Friend WithEvents colId As DataGridViewTextBoxColumn
    Friend WithEvents colNombre As DataGridViewTextBoxColumn
    Friend WithEvents colDescripcion As DataGridViewTextBoxColumn
    Friend WithEvents colCerrar As DataGridViewTextBoxColumn
    Friend WithEvents RadCheckedDropDownList1 As Telerik.WinControls.UI.RadCheckedDropDownList
End Class
