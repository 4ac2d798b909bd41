<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmNuevoSobre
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmNuevoSobre))
        Me.gbxCabecera = New System.Windows.Forms.GroupBox()
        Me.tbxDestinatario = New System.Windows.Forms.TextBox()
        Me.tbxRemitente = New System.Windows.Forms.TextBox()
        Me.lblDestinatario = New System.Windows.Forms.Label()
        Me.tsDestinatario = New System.Windows.Forms.ToolStrip()
        Me.btnDestinatario = New System.Windows.Forms.ToolStripDropDownButton()
        Me.btnDestinatarioSucursal = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnDestinatarioProveedor = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnDestinatarioCliente = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnDestinatarioOtros = New System.Windows.Forms.ToolStripMenuItem()
        Me.lblRemitente = New System.Windows.Forms.Label()
        Me.tsRemitente = New System.Windows.Forms.ToolStrip()
        Me.btnRemitente = New System.Windows.Forms.ToolStripDropDownButton()
        Me.btnRemitenteSucursal = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnRemitenteProveedor = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnRemitenteCliente = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnRemitenteOtros = New System.Windows.Forms.ToolStripMenuItem()
        Me.gbxLineas = New System.Windows.Forms.GroupBox()
        Me.dgv = New System.Windows.Forms.DataGridView()
        Me.colUsuarioOrigen = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colComprobante = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colObservacion = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colUsuarioDestino = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cms = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.btnBuscarComprobante = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnAgregarOtros = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.btnQuitarLinea = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.btnAgregarDestinoLinea = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnAgregarOrigenLinea = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.btnAgregarObservacion = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.btnEnviar = New System.Windows.Forms.ToolStripSplitButton()
        Me.btnEnviarA = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnCancelar = New System.Windows.Forms.ToolStripButton()
        Me.gbxCabecera.SuspendLayout()
        Me.tsDestinatario.SuspendLayout()
        Me.tsRemitente.SuspendLayout()
        Me.gbxLineas.SuspendLayout()
        CType(Me.dgv, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.cms.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'gbxCabecera
        '
        Me.gbxCabecera.Controls.Add(Me.tbxDestinatario)
        Me.gbxCabecera.Controls.Add(Me.tbxRemitente)
        Me.gbxCabecera.Controls.Add(Me.lblDestinatario)
        Me.gbxCabecera.Controls.Add(Me.tsDestinatario)
        Me.gbxCabecera.Controls.Add(Me.lblRemitente)
        Me.gbxCabecera.Controls.Add(Me.tsRemitente)
        Me.gbxCabecera.Location = New System.Drawing.Point(4, 4)
        Me.gbxCabecera.Margin = New System.Windows.Forms.Padding(4)
        Me.gbxCabecera.Name = "gbxCabecera"
        Me.gbxCabecera.Padding = New System.Windows.Forms.Padding(4)
        Me.gbxCabecera.Size = New System.Drawing.Size(1037, 81)
        Me.gbxCabecera.TabIndex = 0
        Me.gbxCabecera.TabStop = False
        '
        'tbxDestinatario
        '
        Me.tbxDestinatario.Location = New System.Drawing.Point(629, 11)
        Me.tbxDestinatario.Margin = New System.Windows.Forms.Padding(4)
        Me.tbxDestinatario.Multiline = True
        Me.tbxDestinatario.Name = "tbxDestinatario"
        Me.tbxDestinatario.Size = New System.Drawing.Size(359, 62)
        Me.tbxDestinatario.TabIndex = 6
        Me.tbxDestinatario.Visible = False
        '
        'tbxRemitente
        '
        Me.tbxRemitente.Location = New System.Drawing.Point(131, 11)
        Me.tbxRemitente.Margin = New System.Windows.Forms.Padding(4)
        Me.tbxRemitente.Multiline = True
        Me.tbxRemitente.Name = "tbxRemitente"
        Me.tbxRemitente.Size = New System.Drawing.Size(359, 62)
        Me.tbxRemitente.TabIndex = 5
        Me.tbxRemitente.Visible = False
        '
        'lblDestinatario
        '
        Me.lblDestinatario.AutoSize = True
        Me.lblDestinatario.Location = New System.Drawing.Point(633, 37)
        Me.lblDestinatario.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblDestinatario.Name = "lblDestinatario"
        Me.lblDestinatario.Size = New System.Drawing.Size(191, 17)
        Me.lblDestinatario.TabIndex = 4
        Me.lblDestinatario.Text = "* seleccione un destinatario *"
        '
        'tsDestinatario
        '
        Me.tsDestinatario.Dock = System.Windows.Forms.DockStyle.None
        Me.tsDestinatario.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.tsDestinatario.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnDestinatario})
        Me.tsDestinatario.Location = New System.Drawing.Point(495, 28)
        Me.tsDestinatario.Name = "tsDestinatario"
        Me.tsDestinatario.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        Me.tsDestinatario.Size = New System.Drawing.Size(119, 27)
        Me.tsDestinatario.TabIndex = 3
        Me.tsDestinatario.Text = "ToolStrip2"
        '
        'btnDestinatario
        '
        Me.btnDestinatario.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.btnDestinatario.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnDestinatarioSucursal, Me.btnDestinatarioProveedor, Me.btnDestinatarioCliente, Me.btnDestinatarioOtros})
        Me.btnDestinatario.Image = CType(resources.GetObject("btnDestinatario.Image"), System.Drawing.Image)
        Me.btnDestinatario.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnDestinatario.Name = "btnDestinatario"
        Me.btnDestinatario.Size = New System.Drawing.Size(107, 24)
        Me.btnDestinatario.Text = "Destinatario:"
        '
        'btnDestinatarioSucursal
        '
        Me.btnDestinatarioSucursal.Name = "btnDestinatarioSucursal"
        Me.btnDestinatarioSucursal.Size = New System.Drawing.Size(152, 26)
        Me.btnDestinatarioSucursal.Text = "Sucursal"
        '
        'btnDestinatarioProveedor
        '
        Me.btnDestinatarioProveedor.Name = "btnDestinatarioProveedor"
        Me.btnDestinatarioProveedor.Size = New System.Drawing.Size(152, 26)
        Me.btnDestinatarioProveedor.Text = "Proveedor"
        '
        'btnDestinatarioCliente
        '
        Me.btnDestinatarioCliente.Name = "btnDestinatarioCliente"
        Me.btnDestinatarioCliente.Size = New System.Drawing.Size(152, 26)
        Me.btnDestinatarioCliente.Text = "Cliente"
        '
        'btnDestinatarioOtros
        '
        Me.btnDestinatarioOtros.Name = "btnDestinatarioOtros"
        Me.btnDestinatarioOtros.Size = New System.Drawing.Size(152, 26)
        Me.btnDestinatarioOtros.Text = "Otros"
        '
        'lblRemitente
        '
        Me.lblRemitente.AutoSize = True
        Me.lblRemitente.Location = New System.Drawing.Point(137, 37)
        Me.lblRemitente.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblRemitente.Name = "lblRemitente"
        Me.lblRemitente.Size = New System.Drawing.Size(176, 17)
        Me.lblRemitente.TabIndex = 2
        Me.lblRemitente.Text = "* seleccione un remitente *"
        '
        'tsRemitente
        '
        Me.tsRemitente.Dock = System.Windows.Forms.DockStyle.None
        Me.tsRemitente.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.tsRemitente.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnRemitente})
        Me.tsRemitente.Location = New System.Drawing.Point(8, 28)
        Me.tsRemitente.Name = "tsRemitente"
        Me.tsRemitente.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        Me.tsRemitente.Size = New System.Drawing.Size(106, 27)
        Me.tsRemitente.TabIndex = 1
        Me.tsRemitente.Text = "ToolStrip1"
        '
        'btnRemitente
        '
        Me.btnRemitente.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.btnRemitente.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnRemitenteSucursal, Me.btnRemitenteProveedor, Me.btnRemitenteCliente, Me.btnRemitenteOtros})
        Me.btnRemitente.Image = CType(resources.GetObject("btnRemitente.Image"), System.Drawing.Image)
        Me.btnRemitente.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnRemitente.Name = "btnRemitente"
        Me.btnRemitente.Size = New System.Drawing.Size(94, 24)
        Me.btnRemitente.Text = "Remitente:"
        '
        'btnRemitenteSucursal
        '
        Me.btnRemitenteSucursal.Name = "btnRemitenteSucursal"
        Me.btnRemitenteSucursal.Size = New System.Drawing.Size(152, 26)
        Me.btnRemitenteSucursal.Text = "Sucursal"
        '
        'btnRemitenteProveedor
        '
        Me.btnRemitenteProveedor.Name = "btnRemitenteProveedor"
        Me.btnRemitenteProveedor.Size = New System.Drawing.Size(152, 26)
        Me.btnRemitenteProveedor.Text = "Proveedor"
        '
        'btnRemitenteCliente
        '
        Me.btnRemitenteCliente.Name = "btnRemitenteCliente"
        Me.btnRemitenteCliente.Size = New System.Drawing.Size(152, 26)
        Me.btnRemitenteCliente.Text = "Cliente"
        '
        'btnRemitenteOtros
        '
        Me.btnRemitenteOtros.Name = "btnRemitenteOtros"
        Me.btnRemitenteOtros.Size = New System.Drawing.Size(152, 26)
        Me.btnRemitenteOtros.Text = "Otros"
        '
        'gbxLineas
        '
        Me.gbxLineas.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gbxLineas.Controls.Add(Me.dgv)
        Me.gbxLineas.Location = New System.Drawing.Point(4, 92)
        Me.gbxLineas.Margin = New System.Windows.Forms.Padding(4)
        Me.gbxLineas.Name = "gbxLineas"
        Me.gbxLineas.Padding = New System.Windows.Forms.Padding(4)
        Me.gbxLineas.Size = New System.Drawing.Size(1037, 548)
        Me.gbxLineas.TabIndex = 1
        Me.gbxLineas.TabStop = False
        Me.gbxLineas.Text = "Documentación    "
        '
        'dgv
        '
        Me.dgv.AllowUserToAddRows = False
        Me.dgv.AllowUserToDeleteRows = False
        Me.dgv.AllowUserToOrderColumns = True
        Me.dgv.AllowUserToResizeRows = False
        Me.dgv.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgv.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colUsuarioOrigen, Me.colComprobante, Me.colObservacion, Me.colUsuarioDestino})
        Me.dgv.ContextMenuStrip = Me.cms
        Me.dgv.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgv.Location = New System.Drawing.Point(4, 19)
        Me.dgv.Margin = New System.Windows.Forms.Padding(4)
        Me.dgv.Name = "dgv"
        Me.dgv.ReadOnly = True
        Me.dgv.RowHeadersVisible = False
        Me.dgv.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgv.Size = New System.Drawing.Size(1029, 525)
        Me.dgv.TabIndex = 0
        '
        'colUsuarioOrigen
        '
        Me.colUsuarioOrigen.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.colUsuarioOrigen.DataPropertyName = "vUsuarioOrigen"
        Me.colUsuarioOrigen.HeaderText = "Usuario origen"
        Me.colUsuarioOrigen.Name = "colUsuarioOrigen"
        Me.colUsuarioOrigen.ReadOnly = True
        Me.colUsuarioOrigen.ToolTipText = "Usuario que originó el envió de la documentación"
        Me.colUsuarioOrigen.Width = 119
        '
        'colComprobante
        '
        Me.colComprobante.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.colComprobante.DataPropertyName = "vComprobante"
        Me.colComprobante.HeaderText = "Comprobante"
        Me.colComprobante.Name = "colComprobante"
        Me.colComprobante.ReadOnly = True
        Me.colComprobante.ToolTipText = "Detalle del tipo de documentación"
        Me.colComprobante.Width = 122
        '
        'colObservacion
        '
        Me.colObservacion.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.colObservacion.DataPropertyName = "observaciones"
        Me.colObservacion.HeaderText = "Observaciones"
        Me.colObservacion.Name = "colObservacion"
        Me.colObservacion.ReadOnly = True
        Me.colObservacion.ToolTipText = "Observaciones de la documentación"
        Me.colObservacion.Width = 132
        '
        'colUsuarioDestino
        '
        Me.colUsuarioDestino.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.colUsuarioDestino.DataPropertyName = "vUsuarioDestino"
        Me.colUsuarioDestino.HeaderText = "Usuario destino"
        Me.colUsuarioDestino.Name = "colUsuarioDestino"
        Me.colUsuarioDestino.ReadOnly = True
        Me.colUsuarioDestino.ToolTipText = "Usuario destino final de la documentación"
        Me.colUsuarioDestino.Width = 125
        '
        'cms
        '
        Me.cms.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.cms.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnBuscarComprobante, Me.btnAgregarOtros, Me.ToolStripSeparator1, Me.btnQuitarLinea, Me.ToolStripSeparator2, Me.btnAgregarDestinoLinea, Me.btnAgregarOrigenLinea, Me.ToolStripSeparator3, Me.btnAgregarObservacion})
        Me.cms.Name = "cms"
        Me.cms.Size = New System.Drawing.Size(252, 206)
        '
        'btnBuscarComprobante
        '
        Me.btnBuscarComprobante.Image = My.Resources.Resources.buscar
        Me.btnBuscarComprobante.Name = "btnBuscarComprobante"
        Me.btnBuscarComprobante.Size = New System.Drawing.Size(251, 26)
        Me.btnBuscarComprobante.Text = "Buscar comprobante"
        '
        'btnAgregarOtros
        '
        Me.btnAgregarOtros.Image = My.Resources.Resources.add
        Me.btnAgregarOtros.Name = "btnAgregarOtros"
        Me.btnAgregarOtros.Size = New System.Drawing.Size(251, 26)
        Me.btnAgregarOtros.Text = "Agregar otros"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(248, 6)
        '
        'btnQuitarLinea
        '
        Me.btnQuitarLinea.Image = My.Resources.Resources.borrar
        Me.btnQuitarLinea.Name = "btnQuitarLinea"
        Me.btnQuitarLinea.Size = New System.Drawing.Size(251, 26)
        Me.btnQuitarLinea.Text = "Quitar línea seleccionada"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(248, 6)
        '
        'btnAgregarDestinoLinea
        '
        Me.btnAgregarDestinoLinea.Image = CType(resources.GetObject("btnAgregarDestinoLinea.Image"), System.Drawing.Image)
        Me.btnAgregarDestinoLinea.Name = "btnAgregarDestinoLinea"
        Me.btnAgregarDestinoLinea.Size = New System.Drawing.Size(251, 26)
        Me.btnAgregarDestinoLinea.Text = "Agregar usuario destino"
        '
        'btnAgregarOrigenLinea
        '
        Me.btnAgregarOrigenLinea.Image = CType(resources.GetObject("btnAgregarOrigenLinea.Image"), System.Drawing.Image)
        Me.btnAgregarOrigenLinea.Name = "btnAgregarOrigenLinea"
        Me.btnAgregarOrigenLinea.Size = New System.Drawing.Size(251, 26)
        Me.btnAgregarOrigenLinea.Text = "Agregar usuario origen"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(248, 6)
        '
        'btnAgregarObservacion
        '
        Me.btnAgregarObservacion.Name = "btnAgregarObservacion"
        Me.btnAgregarObservacion.Size = New System.Drawing.Size(251, 26)
        Me.btnAgregarObservacion.Text = "Agregar observación"
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ToolStrip1.Dock = System.Windows.Forms.DockStyle.None
        Me.ToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnEnviar, Me.btnCancelar})
        Me.ToolStrip1.Location = New System.Drawing.Point(859, 653)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(175, 26)
        Me.ToolStrip1.TabIndex = 8
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'btnEnviar
        '
        Me.btnEnviar.AutoSize = False
        Me.btnEnviar.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnEnviarA})
        Me.btnEnviar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnEnviar.Name = "btnEnviar"
        Me.btnEnviar.Size = New System.Drawing.Size(86, 23)
        Me.btnEnviar.Text = "Enviar"
        '
        'btnEnviarA
        '
        Me.btnEnviarA.Name = "btnEnviarA"
        Me.btnEnviarA.Size = New System.Drawing.Size(136, 26)
        Me.btnEnviarA.Text = "Enviar a"
        Me.btnEnviarA.Visible = False
        '
        'btnCancelar
        '
        Me.btnCancelar.AutoSize = False
        Me.btnCancelar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnCancelar.Name = "btnCancelar"
        Me.btnCancelar.Size = New System.Drawing.Size(86, 23)
        Me.btnCancelar.Text = "Cancelar"
        '
        'FrmNuevoSobre
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1045, 690)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.gbxLineas)
        Me.Controls.Add(Me.gbxCabecera)
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "FrmNuevoSobre"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Nuevo Sobre"
        Me.gbxCabecera.ResumeLayout(False)
        Me.gbxCabecera.PerformLayout()
        Me.tsDestinatario.ResumeLayout(False)
        Me.tsDestinatario.PerformLayout()
        Me.tsRemitente.ResumeLayout(False)
        Me.tsRemitente.PerformLayout()
        Me.gbxLineas.ResumeLayout(False)
        CType(Me.dgv, System.ComponentModel.ISupportInitialize).EndInit()
        Me.cms.ResumeLayout(False)
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents gbxCabecera As GroupBox
    Friend WithEvents gbxLineas As GroupBox
    Friend WithEvents lblRemitente As Label
    Friend WithEvents tsRemitente As ToolStrip
    Friend WithEvents lblDestinatario As Label
    Friend WithEvents tsDestinatario As ToolStrip
    Friend WithEvents dgv As DataGridView
    Friend WithEvents cms As ContextMenuStrip
    Friend WithEvents btnRemitente As ToolStripDropDownButton
    Friend WithEvents btnRemitenteSucursal As ToolStripMenuItem
    Friend WithEvents btnRemitenteProveedor As ToolStripMenuItem
    Friend WithEvents btnRemitenteCliente As ToolStripMenuItem
    Friend WithEvents btnRemitenteOtros As ToolStripMenuItem
    Friend WithEvents btnDestinatario As ToolStripDropDownButton
    Friend WithEvents btnDestinatarioSucursal As ToolStripMenuItem
    Friend WithEvents btnDestinatarioProveedor As ToolStripMenuItem
    Friend WithEvents btnDestinatarioCliente As ToolStripMenuItem
    Friend WithEvents btnDestinatarioOtros As ToolStripMenuItem
    Friend WithEvents btnBuscarComprobante As ToolStripMenuItem
    Friend WithEvents tbxRemitente As TextBox
    Friend WithEvents tbxDestinatario As TextBox
    Friend WithEvents btnAgregarOtros As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As ToolStripSeparator
    Friend WithEvents btnQuitarLinea As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As ToolStripSeparator
    Friend WithEvents btnAgregarDestinoLinea As ToolStripMenuItem
    Friend WithEvents btnAgregarOrigenLinea As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator3 As ToolStripSeparator
    Friend WithEvents btnAgregarObservacion As ToolStripMenuItem
    Friend WithEvents ToolStrip1 As ToolStrip
    Friend WithEvents btnEnviar As ToolStripSplitButton
    Friend WithEvents btnEnviarA As ToolStripMenuItem
    Friend WithEvents btnCancelar As ToolStripButton
    Friend WithEvents colUsuarioOrigen As DataGridViewTextBoxColumn
    Friend WithEvents colComprobante As DataGridViewTextBoxColumn
    Friend WithEvents colObservacion As DataGridViewTextBoxColumn
    Friend WithEvents colUsuarioDestino As DataGridViewTextBoxColumn
End Class
