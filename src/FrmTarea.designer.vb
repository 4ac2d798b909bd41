<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmTarea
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmTarea))
        Me.txtObservaciones = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.btnGrabar = New System.Windows.Forms.Button()
        Me.btnCancelar = New System.Windows.Forms.Button()
        Me.cbxUsuarioResponsable = New System.Windows.Forms.ComboBox()
        Me.gbxTarea = New System.Windows.Forms.GroupBox()
        Me.chbxEdirtar = New System.Windows.Forms.CheckBox()
        Me.chbxFin = New System.Windows.Forms.CheckBox()
        Me.chkContacto = New System.Windows.Forms.CheckBox()
        Me.btnBuscarEntidad = New System.Windows.Forms.Button()
        Me.cbxTareaCat = New System.Windows.Forms.ComboBox()
        Me.lblNyAEntidad = New System.Windows.Forms.Label()
        Me.cbxEstado = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtTEContacto = New System.Windows.Forms.TextBox()
        Me.dtpFechaHoraFin = New System.Windows.Forms.DateTimePicker()
        Me.cbxPrioridad = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.dtpFechaHoraTarea = New System.Windows.Forms.DateTimePicker()
        Me.a = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtDescripcion = New System.Windows.Forms.TextBox()
        Me.chkDialogo = New System.Windows.Forms.CheckBox()
        Me.chkDescuento = New System.Windows.Forms.CheckBox()
        Me.cbxFinalizacion = New System.Windows.Forms.ComboBox()
        Me.lblFinalizcion = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.cbxMotivoCmLn = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.sppObse = New System.Windows.Forms.SplitContainer()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.erpError = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.txtObser = New System.Windows.Forms.TextBox()
        Me.gbxTarea.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        CType(Me.sppObse, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.sppObse.Panel1.SuspendLayout()
        Me.sppObse.Panel2.SuspendLayout()
        Me.sppObse.SuspendLayout()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        CType(Me.erpError, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'txtObservaciones
        '
        Me.txtObservaciones.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtObservaciones.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(68, Byte), Integer), CType(CType(68, Byte), Integer))
        Me.txtObservaciones.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtObservaciones.Font = New System.Drawing.Font("Verdana", 9.0!)
        Me.txtObservaciones.ForeColor = System.Drawing.Color.White
        Me.txtObservaciones.Location = New System.Drawing.Point(2, 3)
        Me.txtObservaciones.MaxLength = 250
        Me.txtObservaciones.Multiline = True
        Me.txtObservaciones.Name = "txtObservaciones"
        Me.txtObservaciones.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtObservaciones.Size = New System.Drawing.Size(526, 61)
        Me.txtObservaciones.TabIndex = 7
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.White
        Me.Label3.Location = New System.Drawing.Point(10, 23)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(84, 13)
        Me.Label3.TabIndex = 7
        Me.Label3.Text = "Responsable:"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.White
        Me.Label5.Location = New System.Drawing.Point(9, 49)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(96, 13)
        Me.Label5.TabIndex = 9
        Me.Label5.Text = "Observaciones:"
        '
        'btnGrabar
        '
        Me.btnGrabar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnGrabar.Location = New System.Drawing.Point(396, 522)
        Me.btnGrabar.Name = "btnGrabar"
        Me.btnGrabar.Size = New System.Drawing.Size(75, 23)
        Me.btnGrabar.TabIndex = 0
        Me.btnGrabar.Text = "Guardar"
        Me.btnGrabar.UseVisualStyleBackColor = True
        '
        'btnCancelar
        '
        Me.btnCancelar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancelar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancelar.Location = New System.Drawing.Point(477, 522)
        Me.btnCancelar.Name = "btnCancelar"
        Me.btnCancelar.Size = New System.Drawing.Size(75, 23)
        Me.btnCancelar.TabIndex = 1
        Me.btnCancelar.Text = "Cancelar"
        Me.btnCancelar.UseVisualStyleBackColor = True
        '
        'cbxUsuarioResponsable
        '
        Me.cbxUsuarioResponsable.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbxUsuarioResponsable.FormattingEnabled = True
        Me.cbxUsuarioResponsable.Location = New System.Drawing.Point(113, 20)
        Me.cbxUsuarioResponsable.Name = "cbxUsuarioResponsable"
        Me.cbxUsuarioResponsable.Size = New System.Drawing.Size(174, 21)
        Me.cbxUsuarioResponsable.TabIndex = 6
        '
        'gbxTarea
        '
        Me.gbxTarea.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gbxTarea.BackColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(48, Byte), Integer), CType(CType(48, Byte), Integer))
        Me.gbxTarea.Controls.Add(Me.chbxEdirtar)
        Me.gbxTarea.Controls.Add(Me.chbxFin)
        Me.gbxTarea.Controls.Add(Me.chkContacto)
        Me.gbxTarea.Controls.Add(Me.btnBuscarEntidad)
        Me.gbxTarea.Controls.Add(Me.cbxTareaCat)
        Me.gbxTarea.Controls.Add(Me.lblNyAEntidad)
        Me.gbxTarea.Controls.Add(Me.cbxEstado)
        Me.gbxTarea.Controls.Add(Me.Label1)
        Me.gbxTarea.Controls.Add(Me.Label9)
        Me.gbxTarea.Controls.Add(Me.Label8)
        Me.gbxTarea.Controls.Add(Me.txtTEContacto)
        Me.gbxTarea.Controls.Add(Me.dtpFechaHoraFin)
        Me.gbxTarea.Controls.Add(Me.cbxPrioridad)
        Me.gbxTarea.Controls.Add(Me.Label2)
        Me.gbxTarea.Controls.Add(Me.dtpFechaHoraTarea)
        Me.gbxTarea.Controls.Add(Me.a)
        Me.gbxTarea.Controls.Add(Me.Label6)
        Me.gbxTarea.Controls.Add(Me.txtDescripcion)
        Me.gbxTarea.Controls.Add(Me.cbxUsuarioResponsable)
        Me.gbxTarea.Controls.Add(Me.Label3)
        Me.gbxTarea.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gbxTarea.ForeColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(204, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.gbxTarea.Location = New System.Drawing.Point(3, 3)
        Me.gbxTarea.Name = "gbxTarea"
        Me.gbxTarea.Size = New System.Drawing.Size(558, 287)
        Me.gbxTarea.TabIndex = 21
        Me.gbxTarea.TabStop = False
        Me.gbxTarea.Text = "Tarea"
        '
        'chbxEdirtar
        '
        Me.chbxEdirtar.AutoSize = True
        Me.chbxEdirtar.BackColor = System.Drawing.Color.Transparent
        Me.chbxEdirtar.ForeColor = System.Drawing.Color.White
        Me.chbxEdirtar.Location = New System.Drawing.Point(394, 112)
        Me.chbxEdirtar.Name = "chbxEdirtar"
        Me.chbxEdirtar.Size = New System.Drawing.Size(133, 17)
        Me.chbxEdirtar.TabIndex = 43
        Me.chbxEdirtar.Text = "Editar Descripcion "
        Me.chbxEdirtar.UseVisualStyleBackColor = False
        '
        'chbxFin
        '
        Me.chbxFin.AutoSize = True
        Me.chbxFin.BackColor = System.Drawing.Color.Transparent
        Me.chbxFin.ForeColor = System.Drawing.Color.White
        Me.chbxFin.Location = New System.Drawing.Point(318, 48)
        Me.chbxFin.Name = "chbxFin"
        Me.chbxFin.Size = New System.Drawing.Size(100, 17)
        Me.chbxFin.TabIndex = 42
        Me.chbxFin.Text = "Vencimiento:"
        Me.chbxFin.UseVisualStyleBackColor = False
        '
        'chkContacto
        '
        Me.chkContacto.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.chkContacto.AutoSize = True
        Me.chkContacto.BackColor = System.Drawing.Color.Transparent
        Me.chkContacto.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkContacto.ForeColor = System.Drawing.Color.White
        Me.chkContacto.Location = New System.Drawing.Point(12, 240)
        Me.chkContacto.Name = "chkContacto"
        Me.chkContacto.Size = New System.Drawing.Size(98, 17)
        Me.chkContacto.TabIndex = 41
        Me.chkContacto.Text = "Contactar a:"
        Me.chkContacto.UseVisualStyleBackColor = False
        '
        'btnBuscarEntidad
        '
        Me.btnBuscarEntidad.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnBuscarEntidad.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.btnBuscarEntidad.ForeColor = System.Drawing.Color.Black
        Me.btnBuscarEntidad.Image = My.Resources.Resources.buscar
        Me.btnBuscarEntidad.Location = New System.Drawing.Point(332, 238)
        Me.btnBuscarEntidad.Name = "btnBuscarEntidad"
        Me.btnBuscarEntidad.Size = New System.Drawing.Size(49, 23)
        Me.btnBuscarEntidad.TabIndex = 0
        Me.btnBuscarEntidad.UseVisualStyleBackColor = True
        '
        'cbxTareaCat
        '
        Me.cbxTareaCat.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbxTareaCat.DropDownWidth = 300
        Me.cbxTareaCat.FormattingEnabled = True
        Me.cbxTareaCat.Location = New System.Drawing.Point(113, 47)
        Me.cbxTareaCat.Name = "cbxTareaCat"
        Me.cbxTareaCat.Size = New System.Drawing.Size(174, 21)
        Me.cbxTareaCat.TabIndex = 3
        '
        'lblNyAEntidad
        '
        Me.lblNyAEntidad.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblNyAEntidad.AutoEllipsis = True
        Me.lblNyAEntidad.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNyAEntidad.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lblNyAEntidad.Location = New System.Drawing.Point(116, 241)
        Me.lblNyAEntidad.Name = "lblNyAEntidad"
        Me.lblNyAEntidad.Size = New System.Drawing.Size(210, 14)
        Me.lblNyAEntidad.TabIndex = 31
        Me.lblNyAEntidad.Text = "Gomez Pablo Andres"
        '
        'cbxEstado
        '
        Me.cbxEstado.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbxEstado.FormattingEnabled = True
        Me.cbxEstado.Location = New System.Drawing.Point(112, 74)
        Me.cbxEstado.Name = "cbxEstado"
        Me.cbxEstado.Size = New System.Drawing.Size(175, 21)
        Me.cbxEstado.TabIndex = 4
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Location = New System.Drawing.Point(44, 77)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(50, 13)
        Me.Label1.TabIndex = 33
        Me.Label1.Text = "Estado:"
        '
        'Label9
        '
        Me.Label9.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.White
        Me.Label9.Location = New System.Drawing.Point(382, 244)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(32, 13)
        Me.Label9.TabIndex = 29
        Me.Label9.Text = "Tel.:"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.White
        Me.Label8.Location = New System.Drawing.Point(26, 50)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(68, 13)
        Me.Label8.TabIndex = 40
        Me.Label8.Text = "Categoría:"
        '
        'txtTEContacto
        '
        Me.txtTEContacto.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtTEContacto.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(68, Byte), Integer), CType(CType(68, Byte), Integer))
        Me.txtTEContacto.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTEContacto.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTEContacto.ForeColor = System.Drawing.Color.White
        Me.txtTEContacto.Location = New System.Drawing.Point(421, 237)
        Me.txtTEContacto.MaxLength = 250
        Me.txtTEContacto.Multiline = True
        Me.txtTEContacto.Name = "txtTEContacto"
        Me.txtTEContacto.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtTEContacto.Size = New System.Drawing.Size(122, 44)
        Me.txtTEContacto.TabIndex = 2
        '
        'dtpFechaHoraFin
        '
        Me.dtpFechaHoraFin.CustomFormat = "dd/MM/yyyy HH:mm"
        Me.dtpFechaHoraFin.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtpFechaHoraFin.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpFechaHoraFin.Location = New System.Drawing.Point(424, 47)
        Me.dtpFechaHoraFin.Name = "dtpFechaHoraFin"
        Me.dtpFechaHoraFin.Size = New System.Drawing.Size(89, 21)
        Me.dtpFechaHoraFin.TabIndex = 1
        Me.dtpFechaHoraFin.Value = New Date(2021, 4, 5, 16, 50, 47, 0)
        '
        'cbxPrioridad
        '
        Me.cbxPrioridad.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbxPrioridad.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbxPrioridad.FormattingEnabled = True
        Me.cbxPrioridad.ItemHeight = 13
        Me.cbxPrioridad.Items.AddRange(New Object() {"1", "2", "3", "4", "5"})
        Me.cbxPrioridad.Location = New System.Drawing.Point(424, 74)
        Me.cbxPrioridad.Name = "cbxPrioridad"
        Me.cbxPrioridad.Size = New System.Drawing.Size(42, 21)
        Me.cbxPrioridad.TabIndex = 5
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.White
        Me.Label2.Location = New System.Drawing.Point(352, 77)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(63, 13)
        Me.Label2.TabIndex = 35
        Me.Label2.Text = "Prioridad:"
        '
        'dtpFechaHoraTarea
        '
        Me.dtpFechaHoraTarea.CustomFormat = "dd/MM/yyyy HH:mm"
        Me.dtpFechaHoraTarea.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtpFechaHoraTarea.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpFechaHoraTarea.Location = New System.Drawing.Point(424, 20)
        Me.dtpFechaHoraTarea.Name = "dtpFechaHoraTarea"
        Me.dtpFechaHoraTarea.Size = New System.Drawing.Size(88, 21)
        Me.dtpFechaHoraTarea.TabIndex = 0
        Me.dtpFechaHoraTarea.Value = New Date(2021, 4, 5, 16, 50, 41, 0)
        '
        'a
        '
        Me.a.AutoSize = True
        Me.a.BackColor = System.Drawing.Color.Transparent
        Me.a.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.a.ForeColor = System.Drawing.Color.White
        Me.a.Location = New System.Drawing.Point(369, 23)
        Me.a.Name = "a"
        Me.a.Size = New System.Drawing.Size(45, 13)
        Me.a.TabIndex = 20
        Me.a.Text = "Fecha:"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.White
        Me.Label6.Location = New System.Drawing.Point(9, 110)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(78, 13)
        Me.Label6.TabIndex = 18
        Me.Label6.Text = "Descripción:"
        '
        'txtDescripcion
        '
        Me.txtDescripcion.AccessibleRole = System.Windows.Forms.AccessibleRole.ScrollBar
        Me.txtDescripcion.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtDescripcion.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(68, Byte), Integer), CType(CType(68, Byte), Integer))
        Me.txtDescripcion.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDescripcion.Font = New System.Drawing.Font("Verdana", 9.0!)
        Me.txtDescripcion.ForeColor = System.Drawing.Color.White
        Me.txtDescripcion.Location = New System.Drawing.Point(12, 135)
        Me.txtDescripcion.MaxLength = 250
        Me.txtDescripcion.Multiline = True
        Me.txtDescripcion.Name = "txtDescripcion"
        Me.txtDescripcion.Size = New System.Drawing.Size(531, 97)
        Me.txtDescripcion.TabIndex = 2
        '
        'chkDialogo
        '
        Me.chkDialogo.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkDialogo.AutoSize = True
        Me.chkDialogo.BackColor = System.Drawing.Color.Transparent
        Me.chkDialogo.Checked = True
        Me.chkDialogo.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkDialogo.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkDialogo.ForeColor = System.Drawing.Color.White
        Me.chkDialogo.Location = New System.Drawing.Point(312, 70)
        Me.chkDialogo.Name = "chkDialogo"
        Me.chkDialogo.Size = New System.Drawing.Size(209, 17)
        Me.chkDialogo.TabIndex = 42
        Me.chkDialogo.Text = "Agregar Como Linea de Dialogo"
        Me.chkDialogo.UseVisualStyleBackColor = False
        '
        'chkDescuento
        '
        Me.chkDescuento.AutoSize = True
        Me.chkDescuento.BackColor = System.Drawing.Color.Transparent
        Me.chkDescuento.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkDescuento.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkDescuento.ForeColor = System.Drawing.Color.White
        Me.chkDescuento.Location = New System.Drawing.Point(213, 24)
        Me.chkDescuento.Name = "chkDescuento"
        Me.chkDescuento.Size = New System.Drawing.Size(92, 17)
        Me.chkDescuento.TabIndex = 46
        Me.chkDescuento.Text = "Descuento?"
        Me.chkDescuento.UseVisualStyleBackColor = False
        '
        'cbxFinalizacion
        '
        Me.cbxFinalizacion.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbxFinalizacion.FormattingEnabled = True
        Me.cbxFinalizacion.Location = New System.Drawing.Point(391, 20)
        Me.cbxFinalizacion.Name = "cbxFinalizacion"
        Me.cbxFinalizacion.Size = New System.Drawing.Size(143, 21)
        Me.cbxFinalizacion.TabIndex = 44
        '
        'lblFinalizcion
        '
        Me.lblFinalizcion.AutoSize = True
        Me.lblFinalizcion.BackColor = System.Drawing.Color.Transparent
        Me.lblFinalizcion.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFinalizcion.ForeColor = System.Drawing.Color.White
        Me.lblFinalizcion.Location = New System.Drawing.Point(311, 25)
        Me.lblFinalizcion.Name = "lblFinalizcion"
        Me.lblFinalizcion.Size = New System.Drawing.Size(77, 13)
        Me.lblFinalizcion.TabIndex = 43
        Me.lblFinalizcion.Text = "Finalización:"
        '
        'GroupBox2
        '
        Me.GroupBox2.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox2.Controls.Add(Me.cbxMotivoCmLn)
        Me.GroupBox2.Controls.Add(Me.Label4)
        Me.GroupBox2.Controls.Add(Me.sppObse)
        Me.GroupBox2.Controls.Add(Me.Label5)
        Me.GroupBox2.Controls.Add(Me.cbxFinalizacion)
        Me.GroupBox2.Controls.Add(Me.chkDescuento)
        Me.GroupBox2.Controls.Add(Me.lblFinalizcion)
        Me.GroupBox2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(204, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.GroupBox2.Location = New System.Drawing.Point(12, 3)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(540, 213)
        Me.GroupBox2.TabIndex = 22
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Seguimiento"
        '
        'cbxMotivoCmLn
        '
        Me.cbxMotivoCmLn.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbxMotivoCmLn.DropDownWidth = 300
        Me.cbxMotivoCmLn.FormattingEnabled = True
        Me.cbxMotivoCmLn.Location = New System.Drawing.Point(65, 20)
        Me.cbxMotivoCmLn.Name = "cbxMotivoCmLn"
        Me.cbxMotivoCmLn.Size = New System.Drawing.Size(142, 21)
        Me.cbxMotivoCmLn.TabIndex = 49
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.White
        Me.Label4.Location = New System.Drawing.Point(10, 25)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(49, 13)
        Me.Label4.TabIndex = 50
        Me.Label4.Text = "Motivo:"
        '
        'sppObse
        '
        Me.sppObse.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.sppObse.Location = New System.Drawing.Point(6, 65)
        Me.sppObse.Name = "sppObse"
        Me.sppObse.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'sppObse.Panel1
        '
        Me.sppObse.Panel1.Controls.Add(Me.txtObser)
        '
        'sppObse.Panel2
        '
        Me.sppObse.Panel2.Controls.Add(Me.txtObservaciones)
        Me.sppObse.Panel2.Controls.Add(Me.chkDialogo)
        Me.sppObse.Size = New System.Drawing.Size(528, 142)
        Me.sppObse.SplitterDistance = 48
        Me.sppObse.TabIndex = 48
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SplitContainer1.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer1.Name = "SplitContainer1"
        Me.SplitContainer1.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.gbxTarea)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.GroupBox2)
        Me.SplitContainer1.Size = New System.Drawing.Size(564, 516)
        Me.SplitContainer1.SplitterDistance = 293
        Me.SplitContainer1.TabIndex = 23
        '
        'erpError
        '
        Me.erpError.ContainerControl = Me
        '
        'txtObser
        '
        Me.txtObser.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtObser.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(68, Byte), Integer), CType(CType(68, Byte), Integer))
        Me.txtObser.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtObser.Font = New System.Drawing.Font("Verdana", 9.0!)
        Me.txtObser.ForeColor = System.Drawing.Color.White
        Me.txtObser.Location = New System.Drawing.Point(2, 3)
        Me.txtObser.MaxLength = 250
        Me.txtObser.Multiline = True
        Me.txtObser.Name = "txtObser"
        Me.txtObser.ReadOnly = True
        Me.txtObser.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtObser.Size = New System.Drawing.Size(525, 42)
        Me.txtObser.TabIndex = 8
        '
        'FrmTarea
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.AutoValidate = System.Windows.Forms.AutoValidate.EnableAllowFocusChange
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(48, Byte), Integer), CType(CType(48, Byte), Integer))
        Me.CancelButton = Me.btnCancelar
        Me.ClientSize = New System.Drawing.Size(564, 557)
        Me.Controls.Add(Me.SplitContainer1)
        Me.Controls.Add(Me.btnGrabar)
        Me.Controls.Add(Me.btnCancelar)
        Me.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Name = "FrmTarea"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Administrar Tarea"
        Me.gbxTarea.ResumeLayout(False)
        Me.gbxTarea.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.sppObse.Panel1.ResumeLayout(False)
        Me.sppObse.Panel1.PerformLayout()
        Me.sppObse.Panel2.ResumeLayout(False)
        Me.sppObse.Panel2.PerformLayout()
        CType(Me.sppObse, System.ComponentModel.ISupportInitialize).EndInit()
        Me.sppObse.ResumeLayout(False)
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        CType(Me.erpError, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents txtObservaciones As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents btnGrabar As System.Windows.Forms.Button
    Friend WithEvents btnCancelar As System.Windows.Forms.Button
    Friend WithEvents cbxUsuarioResponsable As System.Windows.Forms.ComboBox
    Friend WithEvents gbxTarea As System.Windows.Forms.GroupBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtDescripcion As System.Windows.Forms.TextBox
    Friend WithEvents a As System.Windows.Forms.Label
    Friend WithEvents txtTEContacto As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents btnBuscarEntidad As System.Windows.Forms.Button
    Friend WithEvents dtpFechaHoraTarea As System.Windows.Forms.DateTimePicker
    Friend WithEvents cbxEstado As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cbxPrioridad As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents dtpFechaHoraFin As System.Windows.Forms.DateTimePicker
    Friend WithEvents cbxTareaCat As System.Windows.Forms.ComboBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents lblFinalizcion As System.Windows.Forms.Label
    Friend WithEvents cbxFinalizacion As System.Windows.Forms.ComboBox
    Friend WithEvents chkDescuento As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents chkContacto As System.Windows.Forms.CheckBox
    Friend WithEvents chkDialogo As System.Windows.Forms.CheckBox
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents chbxFin As System.Windows.Forms.CheckBox
    Friend WithEvents chbxEdirtar As System.Windows.Forms.CheckBox
    Friend WithEvents sppObse As System.Windows.Forms.SplitContainer
    Friend WithEvents lblNyAEntidad As System.Windows.Forms.Label
    Friend WithEvents erpError As System.Windows.Forms.ErrorProvider
    Friend WithEvents cbxMotivoCmLn As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtObser As TextBox
End Class
