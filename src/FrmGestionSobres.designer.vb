<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmGestionSobres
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmGestionSobres))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.gbxFiltros = New System.Windows.Forms.GroupBox()
        Me.cbxEstados = New System.Windows.Forms.ComboBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.tbxCompParteDer = New System.Windows.Forms.TextBox()
        Me.tbxCompParteIzq = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.tbxSobreParteDer = New System.Windows.Forms.TextBox()
        Me.tbxSobreParteIzq = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.btnNuevoSobre = New System.Windows.Forms.Button()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.btnBuscar = New System.Windows.Forms.Button()
        Me.cbxTipos = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.dtpHasta = New System.Windows.Forms.DateTimePicker()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.dtpDesde = New System.Windows.Forms.DateTimePicker()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.gbxSobre = New System.Windows.Forms.GroupBox()
        Me.dgvSobre = New System.Windows.Forms.DataGridView()
        Me.colSobreNro = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colSobreFecha = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colSobreRemitente = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colSobreDestinatario = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colSobreUsuario = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colSobreCantidad = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cmsSobre = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.btnRecibirSobre = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.btnImprimir = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnImprimirConDetalle = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.btnVolverAEstadoAnteriorSobre = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnAnular = New System.Windows.Forms.ToolStripMenuItem()
        Me.SplitContainer2 = New System.Windows.Forms.SplitContainer()
        Me.gbxDocumentos = New System.Windows.Forms.GroupBox()
        Me.dgvDocumento = New System.Windows.Forms.DataGridView()
        Me.colDocumentoUsuarioOrigen = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colDocumentoComprobante = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colDocumentoMercaderia = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colDocumentoObservacion = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colDocumentoUsuarioDestino = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cmsDocumento = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.btnEntregarDocumento = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnRechazarDocumento = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnConfirmarRecepcionDeDocumento = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnVolverAEstadoAnteriorDocumento = New System.Windows.Forms.ToolStripMenuItem()
        Me.gbxMovimientos = New System.Windows.Forms.GroupBox()
        Me.dgvMovimientos = New System.Windows.Forms.DataGridView()
        Me.colMovFecha = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colMovEstado = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colMovUsuario = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colMovEntidad = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colMovAnulado = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.chkVerAnulados = New System.Windows.Forms.CheckBox()
        Me.gbxFiltros.SuspendLayout()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.gbxSobre.SuspendLayout()
        CType(Me.dgvSobre, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.cmsSobre.SuspendLayout()
        CType(Me.SplitContainer2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer2.Panel1.SuspendLayout()
        Me.SplitContainer2.Panel2.SuspendLayout()
        Me.SplitContainer2.SuspendLayout()
        Me.gbxDocumentos.SuspendLayout()
        CType(Me.dgvDocumento, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.cmsDocumento.SuspendLayout()
        Me.gbxMovimientos.SuspendLayout()
        CType(Me.dgvMovimientos, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'gbxFiltros
        '
        Me.gbxFiltros.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gbxFiltros.Controls.Add(Me.chkVerAnulados)
        Me.gbxFiltros.Controls.Add(Me.cbxEstados)
        Me.gbxFiltros.Controls.Add(Me.Label8)
        Me.gbxFiltros.Controls.Add(Me.tbxCompParteDer)
        Me.gbxFiltros.Controls.Add(Me.tbxCompParteIzq)
        Me.gbxFiltros.Controls.Add(Me.Label6)
        Me.gbxFiltros.Controls.Add(Me.Label7)
        Me.gbxFiltros.Controls.Add(Me.tbxSobreParteDer)
        Me.gbxFiltros.Controls.Add(Me.tbxSobreParteIzq)
        Me.gbxFiltros.Controls.Add(Me.Label5)
        Me.gbxFiltros.Controls.Add(Me.btnNuevoSobre)
        Me.gbxFiltros.Controls.Add(Me.Label4)
        Me.gbxFiltros.Controls.Add(Me.btnBuscar)
        Me.gbxFiltros.Controls.Add(Me.cbxTipos)
        Me.gbxFiltros.Controls.Add(Me.Label3)
        Me.gbxFiltros.Controls.Add(Me.dtpHasta)
        Me.gbxFiltros.Controls.Add(Me.Label2)
        Me.gbxFiltros.Controls.Add(Me.dtpDesde)
        Me.gbxFiltros.Controls.Add(Me.Label1)
        Me.gbxFiltros.Location = New System.Drawing.Point(8, 9)
        Me.gbxFiltros.Name = "gbxFiltros"
        Me.gbxFiltros.Size = New System.Drawing.Size(773, 76)
        Me.gbxFiltros.TabIndex = 0
        Me.gbxFiltros.TabStop = False
        '
        'cbxEstados
        '
        Me.cbxEstados.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbxEstados.FormattingEnabled = True
        Me.cbxEstados.Location = New System.Drawing.Point(236, 44)
        Me.cbxEstados.Name = "cbxEstados"
        Me.cbxEstados.Size = New System.Drawing.Size(182, 21)
        Me.cbxEstados.TabIndex = 20
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(184, 46)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(54, 15)
        Me.Label8.TabIndex = 21
        Me.Label8.Text = "Estados:"
        '
        'tbxCompParteDer
        '
        Me.tbxCompParteDer.Location = New System.Drawing.Point(581, 46)
        Me.tbxCompParteDer.MaxLength = 8
        Me.tbxCompParteDer.Name = "tbxCompParteDer"
        Me.tbxCompParteDer.Size = New System.Drawing.Size(95, 20)
        Me.tbxCompParteDer.TabIndex = 18
        '
        'tbxCompParteIzq
        '
        Me.tbxCompParteIzq.Location = New System.Drawing.Point(526, 46)
        Me.tbxCompParteIzq.MaxLength = 4
        Me.tbxCompParteIzq.Name = "tbxCompParteIzq"
        Me.tbxCompParteIzq.Size = New System.Drawing.Size(47, 20)
        Me.tbxCompParteIzq.TabIndex = 17
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(572, 49)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(15, 17)
        Me.Label6.TabIndex = 19
        Me.Label6.Text = "-"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(441, 47)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(82, 15)
        Me.Label7.TabIndex = 16
        Me.Label7.Text = "Comprobante"
        '
        'tbxSobreParteDer
        '
        Me.tbxSobreParteDer.Location = New System.Drawing.Point(581, 17)
        Me.tbxSobreParteDer.MaxLength = 8
        Me.tbxSobreParteDer.Name = "tbxSobreParteDer"
        Me.tbxSobreParteDer.Size = New System.Drawing.Size(95, 20)
        Me.tbxSobreParteDer.TabIndex = 14
        '
        'tbxSobreParteIzq
        '
        Me.tbxSobreParteIzq.Location = New System.Drawing.Point(526, 17)
        Me.tbxSobreParteIzq.MaxLength = 4
        Me.tbxSobreParteIzq.Name = "tbxSobreParteIzq"
        Me.tbxSobreParteIzq.Size = New System.Drawing.Size(47, 20)
        Me.tbxSobreParteIzq.TabIndex = 13
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(572, 20)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(15, 17)
        Me.Label5.TabIndex = 15
        Me.Label5.Text = "-"
        '
        'btnNuevoSobre
        '
        Me.btnNuevoSobre.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnNuevoSobre.Image = CType(resources.GetObject("btnNuevoSobre.Image"), System.Drawing.Image)
        Me.btnNuevoSobre.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnNuevoSobre.Location = New System.Drawing.Point(699, 11)
        Me.btnNuevoSobre.Name = "btnNuevoSobre"
        Me.btnNuevoSobre.Size = New System.Drawing.Size(59, 35)
        Me.btnNuevoSobre.TabIndex = 9
        Me.btnNuevoSobre.Text = "Nuevo"
        Me.btnNuevoSobre.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnNuevoSobre.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(441, 19)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(83, 15)
        Me.Label4.TabIndex = 8
        Me.Label4.Text = "Nro de Sobre:"
        '
        'btnBuscar
        '
        Me.btnBuscar.Image = My.Resources.Resources.buscar
        Me.btnBuscar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnBuscar.Location = New System.Drawing.Point(352, 11)
        Me.btnBuscar.Name = "btnBuscar"
        Me.btnBuscar.Size = New System.Drawing.Size(65, 23)
        Me.btnBuscar.TabIndex = 1
        Me.btnBuscar.Text = "Buscar"
        Me.btnBuscar.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnBuscar.UseVisualStyleBackColor = True
        '
        'cbxTipos
        '
        Me.cbxTipos.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbxTipos.FormattingEnabled = True
        Me.cbxTipos.Location = New System.Drawing.Point(60, 44)
        Me.cbxTipos.Name = "cbxTipos"
        Me.cbxTipos.Size = New System.Drawing.Size(116, 21)
        Me.cbxTipos.TabIndex = 5
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(13, 46)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(49, 15)
        Me.Label3.TabIndex = 6
        Me.Label3.Text = "Sobres:"
        '
        'dtpHasta
        '
        Me.dtpHasta.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpHasta.Location = New System.Drawing.Point(225, 14)
        Me.dtpHasta.Name = "dtpHasta"
        Me.dtpHasta.Size = New System.Drawing.Size(112, 20)
        Me.dtpHasta.TabIndex = 2
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(184, 17)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(42, 15)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Hasta:"
        '
        'dtpDesde
        '
        Me.dtpDesde.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpDesde.Location = New System.Drawing.Point(60, 14)
        Me.dtpDesde.Name = "dtpDesde"
        Me.dtpDesde.Size = New System.Drawing.Size(116, 20)
        Me.dtpDesde.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(13, 16)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(46, 15)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Desde:"
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SplitContainer1.Location = New System.Drawing.Point(8, 91)
        Me.SplitContainer1.Name = "SplitContainer1"
        Me.SplitContainer1.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.gbxSobre)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.SplitContainer2)
        Me.SplitContainer1.Size = New System.Drawing.Size(773, 467)
        Me.SplitContainer1.SplitterDistance = 229
        Me.SplitContainer1.TabIndex = 0
        '
        'gbxSobre
        '
        Me.gbxSobre.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gbxSobre.Controls.Add(Me.dgvSobre)
        Me.gbxSobre.Location = New System.Drawing.Point(3, 3)
        Me.gbxSobre.Name = "gbxSobre"
        Me.gbxSobre.Size = New System.Drawing.Size(767, 214)
        Me.gbxSobre.TabIndex = 1
        Me.gbxSobre.TabStop = False
        Me.gbxSobre.Text = "Sobres  "
        '
        'dgvSobre
        '
        Me.dgvSobre.AllowUserToAddRows = False
        Me.dgvSobre.AllowUserToDeleteRows = False
        Me.dgvSobre.AllowUserToOrderColumns = True
        Me.dgvSobre.AllowUserToResizeRows = False
        Me.dgvSobre.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvSobre.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colSobreNro, Me.colSobreFecha, Me.colSobreRemitente, Me.colSobreDestinatario, Me.colSobreUsuario, Me.colSobreCantidad})
        Me.dgvSobre.ContextMenuStrip = Me.cmsSobre
        Me.dgvSobre.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvSobre.Location = New System.Drawing.Point(3, 16)
        Me.dgvSobre.MultiSelect = False
        Me.dgvSobre.Name = "dgvSobre"
        Me.dgvSobre.ReadOnly = True
        Me.dgvSobre.RowHeadersVisible = False
        Me.dgvSobre.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvSobre.Size = New System.Drawing.Size(761, 195)
        Me.dgvSobre.TabIndex = 0
        '
        'colSobreNro
        '
        Me.colSobreNro.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.colSobreNro.DataPropertyName = "nro_guia"
        Me.colSobreNro.HeaderText = "Nro"
        Me.colSobreNro.Name = "colSobreNro"
        Me.colSobreNro.ReadOnly = True
        Me.colSobreNro.ToolTipText = "Número de Sobre"
        Me.colSobreNro.Width = 56
        '
        'colSobreFecha
        '
        Me.colSobreFecha.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.colSobreFecha.DataPropertyName = "fecha"
        DataGridViewCellStyle1.Format = "d"
        DataGridViewCellStyle1.NullValue = Nothing
        Me.colSobreFecha.DefaultCellStyle = DataGridViewCellStyle1
        Me.colSobreFecha.HeaderText = "Fecha"
        Me.colSobreFecha.Name = "colSobreFecha"
        Me.colSobreFecha.ReadOnly = True
        Me.colSobreFecha.ToolTipText = "Fecha de creación del sobre"
        Me.colSobreFecha.Width = 70
        '
        'colSobreRemitente
        '
        Me.colSobreRemitente.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.colSobreRemitente.DataPropertyName = "vRemitente"
        Me.colSobreRemitente.HeaderText = "Remitente"
        Me.colSobreRemitente.Name = "colSobreRemitente"
        Me.colSobreRemitente.ReadOnly = True
        Me.colSobreRemitente.Width = 93
        '
        'colSobreDestinatario
        '
        Me.colSobreDestinatario.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.colSobreDestinatario.DataPropertyName = "vDestinatario"
        Me.colSobreDestinatario.HeaderText = "Destinatario"
        Me.colSobreDestinatario.Name = "colSobreDestinatario"
        Me.colSobreDestinatario.ReadOnly = True
        Me.colSobreDestinatario.Width = 102
        '
        'colSobreUsuario
        '
        Me.colSobreUsuario.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.colSobreUsuario.DataPropertyName = "vUsuarioNombre"
        Me.colSobreUsuario.HeaderText = "Registrado por"
        Me.colSobreUsuario.Name = "colSobreUsuario"
        Me.colSobreUsuario.ReadOnly = True
        Me.colSobreUsuario.Width = 117
        '
        'colSobreCantidad
        '
        Me.colSobreCantidad.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.colSobreCantidad.DataPropertyName = "vCantidadLineas"
        DataGridViewCellStyle2.Format = "N0"
        DataGridViewCellStyle2.NullValue = "0"
        Me.colSobreCantidad.DefaultCellStyle = DataGridViewCellStyle2
        Me.colSobreCantidad.HeaderText = "# Documentos"
        Me.colSobreCantidad.Name = "colSobreCantidad"
        Me.colSobreCantidad.ReadOnly = True
        Me.colSobreCantidad.Width = 116
        '
        'cmsSobre
        '
        Me.cmsSobre.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.cmsSobre.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnRecibirSobre, Me.ToolStripSeparator1, Me.btnImprimir, Me.btnImprimirConDetalle, Me.ToolStripSeparator2, Me.btnVolverAEstadoAnteriorSobre, Me.btnAnular})
        Me.cmsSobre.Name = "cmsSobre"
        Me.cmsSobre.Size = New System.Drawing.Size(242, 136)
        '
        'btnRecibirSobre
        '
        Me.btnRecibirSobre.Name = "btnRecibirSobre"
        Me.btnRecibirSobre.Size = New System.Drawing.Size(241, 24)
        Me.btnRecibirSobre.Text = "Recibir"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(238, 6)
        '
        'btnImprimir
        '
        Me.btnImprimir.Name = "btnImprimir"
        Me.btnImprimir.Size = New System.Drawing.Size(241, 24)
        Me.btnImprimir.Text = "Imprimir"
        '
        'btnImprimirConDetalle
        '
        Me.btnImprimirConDetalle.Name = "btnImprimirConDetalle"
        Me.btnImprimirConDetalle.Size = New System.Drawing.Size(241, 24)
        Me.btnImprimirConDetalle.Text = "Imprimir con detalle"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(238, 6)
        '
        'btnVolverAEstadoAnteriorSobre
        '
        Me.btnVolverAEstadoAnteriorSobre.Name = "btnVolverAEstadoAnteriorSobre"
        Me.btnVolverAEstadoAnteriorSobre.Size = New System.Drawing.Size(241, 24)
        Me.btnVolverAEstadoAnteriorSobre.Text = "Vovler al estado anterior"
        Me.btnVolverAEstadoAnteriorSobre.ToolTipText = "Anula el último movimiento de todos los documentos"
        '
        'btnAnular
        '
        Me.btnAnular.Name = "btnAnular"
        Me.btnAnular.Size = New System.Drawing.Size(241, 24)
        Me.btnAnular.Text = "Anular"
        '
        'SplitContainer2
        '
        Me.SplitContainer2.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SplitContainer2.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer2.Name = "SplitContainer2"
        '
        'SplitContainer2.Panel1
        '
        Me.SplitContainer2.Panel1.Controls.Add(Me.gbxDocumentos)
        '
        'SplitContainer2.Panel2
        '
        Me.SplitContainer2.Panel2.Controls.Add(Me.gbxMovimientos)
        Me.SplitContainer2.Size = New System.Drawing.Size(773, 226)
        Me.SplitContainer2.SplitterDistance = 358
        Me.SplitContainer2.TabIndex = 2
        '
        'gbxDocumentos
        '
        Me.gbxDocumentos.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gbxDocumentos.Controls.Add(Me.dgvDocumento)
        Me.gbxDocumentos.Location = New System.Drawing.Point(3, 3)
        Me.gbxDocumentos.Name = "gbxDocumentos"
        Me.gbxDocumentos.Size = New System.Drawing.Size(352, 221)
        Me.gbxDocumentos.TabIndex = 2
        Me.gbxDocumentos.TabStop = False
        Me.gbxDocumentos.Text = "Documentos  "
        '
        'dgvDocumento
        '
        Me.dgvDocumento.AllowUserToAddRows = False
        Me.dgvDocumento.AllowUserToDeleteRows = False
        Me.dgvDocumento.AllowUserToOrderColumns = True
        Me.dgvDocumento.AllowUserToResizeRows = False
        Me.dgvDocumento.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvDocumento.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colDocumentoUsuarioOrigen, Me.colDocumentoComprobante, Me.colDocumentoMercaderia, Me.colDocumentoObservacion, Me.colDocumentoUsuarioDestino})
        Me.dgvDocumento.ContextMenuStrip = Me.cmsDocumento
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvDocumento.DefaultCellStyle = DataGridViewCellStyle3
        Me.dgvDocumento.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvDocumento.Location = New System.Drawing.Point(3, 16)
        Me.dgvDocumento.MultiSelect = False
        Me.dgvDocumento.Name = "dgvDocumento"
        Me.dgvDocumento.ReadOnly = True
        Me.dgvDocumento.RowHeadersVisible = False
        Me.dgvDocumento.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvDocumento.Size = New System.Drawing.Size(346, 202)
        Me.dgvDocumento.TabIndex = 1
        '
        'colDocumentoUsuarioOrigen
        '
        Me.colDocumentoUsuarioOrigen.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.colDocumentoUsuarioOrigen.DataPropertyName = "vUsuarioOrigen"
        Me.colDocumentoUsuarioOrigen.HeaderText = "Usuario origen"
        Me.colDocumentoUsuarioOrigen.Name = "colDocumentoUsuarioOrigen"
        Me.colDocumentoUsuarioOrigen.ReadOnly = True
        Me.colDocumentoUsuarioOrigen.ToolTipText = "Usuario que originó el envió de la documentación"
        Me.colDocumentoUsuarioOrigen.Width = 108
        '
        'colDocumentoComprobante
        '
        Me.colDocumentoComprobante.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.colDocumentoComprobante.DataPropertyName = "nro_comprobante"
        Me.colDocumentoComprobante.HeaderText = "Comprobante"
        Me.colDocumentoComprobante.Name = "colDocumentoComprobante"
        Me.colDocumentoComprobante.ReadOnly = True
        Me.colDocumentoComprobante.ToolTipText = "Detalle del tipo de documentación"
        Me.colDocumentoComprobante.Width = 111
        '
        'colDocumentoMercaderia
        '
        Me.colDocumentoMercaderia.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.colDocumentoMercaderia.DataPropertyName = "mercaderia"
        Me.colDocumentoMercaderia.HeaderText = "Descripción"
        Me.colDocumentoMercaderia.Name = "colDocumentoMercaderia"
        Me.colDocumentoMercaderia.ReadOnly = True
        Me.colDocumentoMercaderia.ToolTipText = "Descripción del Documento"
        Me.colDocumentoMercaderia.Width = 101
        '
        'colDocumentoObservacion
        '
        Me.colDocumentoObservacion.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.colDocumentoObservacion.DataPropertyName = "observaciones"
        Me.colDocumentoObservacion.HeaderText = "Observaciones"
        Me.colDocumentoObservacion.Name = "colDocumentoObservacion"
        Me.colDocumentoObservacion.ReadOnly = True
        Me.colDocumentoObservacion.ToolTipText = "Observaciones de la documentación"
        Me.colDocumentoObservacion.Width = 117
        '
        'colDocumentoUsuarioDestino
        '
        Me.colDocumentoUsuarioDestino.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.colDocumentoUsuarioDestino.DataPropertyName = "vUsuarioDestino"
        Me.colDocumentoUsuarioDestino.HeaderText = "Usuario destino"
        Me.colDocumentoUsuarioDestino.Name = "colDocumentoUsuarioDestino"
        Me.colDocumentoUsuarioDestino.ReadOnly = True
        Me.colDocumentoUsuarioDestino.ToolTipText = "Usuario destino final de la documentación"
        Me.colDocumentoUsuarioDestino.Width = 112
        '
        'cmsDocumento
        '
        Me.cmsDocumento.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.cmsDocumento.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnEntregarDocumento, Me.btnRechazarDocumento, Me.btnConfirmarRecepcionDeDocumento, Me.btnVolverAEstadoAnteriorDocumento})
        Me.cmsDocumento.Name = "cmsDocumento"
        Me.cmsDocumento.Size = New System.Drawing.Size(242, 100)
        '
        'btnEntregarDocumento
        '
        Me.btnEntregarDocumento.Name = "btnEntregarDocumento"
        Me.btnEntregarDocumento.Size = New System.Drawing.Size(241, 24)
        Me.btnEntregarDocumento.Text = "Entregar a usuario"
        '
        'btnRechazarDocumento
        '
        Me.btnRechazarDocumento.Name = "btnRechazarDocumento"
        Me.btnRechazarDocumento.Size = New System.Drawing.Size(241, 24)
        Me.btnRechazarDocumento.Text = "Rechazar"
        Me.btnRechazarDocumento.ToolTipText = "Para marcar un documento que no estaba en el sobre o se deolvió al remitente"
        '
        'btnConfirmarRecepcionDeDocumento
        '
        Me.btnConfirmarRecepcionDeDocumento.Name = "btnConfirmarRecepcionDeDocumento"
        Me.btnConfirmarRecepcionDeDocumento.Size = New System.Drawing.Size(241, 24)
        Me.btnConfirmarRecepcionDeDocumento.Text = "Confirmar Recepción"
        '
        'btnVolverAEstadoAnteriorDocumento
        '
        Me.btnVolverAEstadoAnteriorDocumento.Name = "btnVolverAEstadoAnteriorDocumento"
        Me.btnVolverAEstadoAnteriorDocumento.Size = New System.Drawing.Size(241, 24)
        Me.btnVolverAEstadoAnteriorDocumento.Text = "Volver al estado anterior"
        '
        'gbxMovimientos
        '
        Me.gbxMovimientos.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gbxMovimientos.Controls.Add(Me.dgvMovimientos)
        Me.gbxMovimientos.Location = New System.Drawing.Point(3, 2)
        Me.gbxMovimientos.Name = "gbxMovimientos"
        Me.gbxMovimientos.Size = New System.Drawing.Size(396, 219)
        Me.gbxMovimientos.TabIndex = 3
        Me.gbxMovimientos.TabStop = False
        Me.gbxMovimientos.Text = "Movimientos  "
        '
        'dgvMovimientos
        '
        Me.dgvMovimientos.AllowUserToAddRows = False
        Me.dgvMovimientos.AllowUserToDeleteRows = False
        Me.dgvMovimientos.AllowUserToOrderColumns = True
        Me.dgvMovimientos.AllowUserToResizeRows = False
        Me.dgvMovimientos.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvMovimientos.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colMovFecha, Me.colMovEstado, Me.colMovUsuario, Me.colMovEntidad, Me.colMovAnulado})
        Me.dgvMovimientos.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvMovimientos.Location = New System.Drawing.Point(3, 16)
        Me.dgvMovimientos.MultiSelect = False
        Me.dgvMovimientos.Name = "dgvMovimientos"
        Me.dgvMovimientos.ReadOnly = True
        Me.dgvMovimientos.RowHeadersVisible = False
        Me.dgvMovimientos.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvMovimientos.Size = New System.Drawing.Size(390, 200)
        Me.dgvMovimientos.TabIndex = 2
        '
        'colMovFecha
        '
        Me.colMovFecha.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCellsExceptHeader
        Me.colMovFecha.DataPropertyName = "fechahora"
        DataGridViewCellStyle4.Format = "G"
        DataGridViewCellStyle4.NullValue = Nothing
        Me.colMovFecha.DefaultCellStyle = DataGridViewCellStyle4
        Me.colMovFecha.HeaderText = "Fecha"
        Me.colMovFecha.Name = "colMovFecha"
        Me.colMovFecha.ReadOnly = True
        Me.colMovFecha.ToolTipText = "Fecha y hora en la que se registró el movimiento"
        Me.colMovFecha.Width = 5
        '
        'colMovEstado
        '
        Me.colMovEstado.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.colMovEstado.DataPropertyName = "estado"
        Me.colMovEstado.HeaderText = "Estado"
        Me.colMovEstado.Name = "colMovEstado"
        Me.colMovEstado.ReadOnly = True
        Me.colMovEstado.ToolTipText = "Tipo de movimiento"
        Me.colMovEstado.Width = 74
        '
        'colMovUsuario
        '
        Me.colMovUsuario.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.colMovUsuario.DataPropertyName = "vUsuarioUsuario"
        Me.colMovUsuario.HeaderText = "Usuario"
        Me.colMovUsuario.Name = "colMovUsuario"
        Me.colMovUsuario.ReadOnly = True
        Me.colMovUsuario.ToolTipText = "Usuario que registró el movimiento"
        Me.colMovUsuario.Width = 79
        '
        'colMovEntidad
        '
        Me.colMovEntidad.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.colMovEntidad.DataPropertyName = "vEntidad"
        Me.colMovEntidad.HeaderText = "Entidad"
        Me.colMovEntidad.Name = "colMovEntidad"
        Me.colMovEntidad.ReadOnly = True
        Me.colMovEntidad.ToolTipText = "Entidad a la cual pertenece el movimiento"
        Me.colMovEntidad.Width = 78
        '
        'colMovAnulado
        '
        Me.colMovAnulado.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.colMovAnulado.DataPropertyName = "vEstaAnulado"
        Me.colMovAnulado.HeaderText = "Anulado"
        Me.colMovAnulado.Name = "colMovAnulado"
        Me.colMovAnulado.ReadOnly = True
        Me.colMovAnulado.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.colMovAnulado.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.colMovAnulado.ToolTipText = "Indica si el movimiento está anulado"
        Me.colMovAnulado.Width = 81
        '
        'chkVerAnulados
        '
        Me.chkVerAnulados.AutoSize = True
        Me.chkVerAnulados.Location = New System.Drawing.Point(683, 51)
        Me.chkVerAnulados.Name = "chkVerAnulados"
        Me.chkVerAnulados.Size = New System.Drawing.Size(80, 19)
        Me.chkVerAnulados.TabIndex = 22
        Me.chkVerAnulados.Text = "Anulados"
        Me.chkVerAnulados.UseVisualStyleBackColor = True
        '
        'FrmGestionSobres
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(784, 561)
        Me.Controls.Add(Me.SplitContainer1)
        Me.Controls.Add(Me.gbxFiltros)
        Me.MinimumSize = New System.Drawing.Size(800, 595)
        Me.Name = "FrmGestionSobres"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Gestión de Sobres"
        Me.gbxFiltros.ResumeLayout(False)
        Me.gbxFiltros.PerformLayout()
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        Me.gbxSobre.ResumeLayout(False)
        CType(Me.dgvSobre, System.ComponentModel.ISupportInitialize).EndInit()
        Me.cmsSobre.ResumeLayout(False)
        Me.SplitContainer2.Panel1.ResumeLayout(False)
        Me.SplitContainer2.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer2.ResumeLayout(False)
        Me.gbxDocumentos.ResumeLayout(False)
        CType(Me.dgvDocumento, System.ComponentModel.ISupportInitialize).EndInit()
        Me.cmsDocumento.ResumeLayout(False)
        Me.gbxMovimientos.ResumeLayout(False)
        CType(Me.dgvMovimientos, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents gbxFiltros As GroupBox
    Friend WithEvents btnBuscar As Button
    Friend WithEvents cbxTipos As ComboBox
    Friend WithEvents Label3 As Label
    Friend WithEvents dtpHasta As DateTimePicker
    Friend WithEvents Label2 As Label
    Friend WithEvents dtpDesde As DateTimePicker
    Friend WithEvents Label1 As Label
    Friend WithEvents SplitContainer1 As SplitContainer
    Friend WithEvents dgvSobre As DataGridView
    Friend WithEvents gbxSobre As GroupBox
    Friend WithEvents SplitContainer2 As SplitContainer
    Friend WithEvents gbxDocumentos As GroupBox
    Friend WithEvents dgvMovimientos As DataGridView
    Friend WithEvents gbxMovimientos As GroupBox
    Friend WithEvents Label4 As Label
    Friend WithEvents cmsSobre As ContextMenuStrip
    Friend WithEvents btnRecibirSobre As ToolStripMenuItem
    Friend WithEvents cmsDocumento As ContextMenuStrip
    Friend WithEvents btnNuevoSobre As Button
    Friend WithEvents btnEntregarDocumento As ToolStripMenuItem
    Friend WithEvents btnRechazarDocumento As ToolStripMenuItem
    Friend WithEvents colSobreNro As DataGridViewTextBoxColumn
    Friend WithEvents colSobreFecha As DataGridViewTextBoxColumn
    Friend WithEvents colSobreRemitente As DataGridViewTextBoxColumn
    Friend WithEvents colSobreDestinatario As DataGridViewTextBoxColumn
    Friend WithEvents colSobreUsuario As DataGridViewTextBoxColumn
    Friend WithEvents colSobreCantidad As DataGridViewTextBoxColumn
    Friend WithEvents dgvDocumento As DataGridView
    Friend WithEvents btnImprimir As ToolStripMenuItem
    Friend WithEvents btnImprimirConDetalle As ToolStripMenuItem
    Friend WithEvents tbxCompParteDer As TextBox
    Friend WithEvents tbxCompParteIzq As TextBox
    Friend WithEvents Label6 As Label
    Friend WithEvents Label7 As Label
    Friend WithEvents tbxSobreParteDer As TextBox
    Friend WithEvents tbxSobreParteIzq As TextBox
    Friend WithEvents Label5 As Label
    Friend WithEvents cbxEstados As ComboBox
    Friend WithEvents Label8 As Label
    Friend WithEvents btnConfirmarRecepcionDeDocumento As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As ToolStripSeparator
    Friend WithEvents ToolStripSeparator2 As ToolStripSeparator
    Friend WithEvents btnVolverAEstadoAnteriorSobre As ToolStripMenuItem
    Friend WithEvents btnVolverAEstadoAnteriorDocumento As ToolStripMenuItem
    Friend WithEvents colMovFecha As DataGridViewTextBoxColumn
    Friend WithEvents colMovEstado As DataGridViewTextBoxColumn
    Friend WithEvents colMovUsuario As DataGridViewTextBoxColumn
    Friend WithEvents colMovEntidad As DataGridViewTextBoxColumn
    Friend WithEvents colMovAnulado As DataGridViewCheckBoxColumn
    Friend WithEvents colDocumentoUsuarioOrigen As DataGridViewTextBoxColumn
    Friend WithEvents colDocumentoComprobante As DataGridViewTextBoxColumn
    Friend WithEvents colDocumentoMercaderia As DataGridViewTextBoxColumn
    Friend WithEvents colDocumentoObservacion As DataGridViewTextBoxColumn
    Friend WithEvents colDocumentoUsuarioDestino As DataGridViewTextBoxColumn
    Friend WithEvents btnAnular As ToolStripMenuItem
    Friend WithEvents chkVerAnulados As CheckBox
End Class
