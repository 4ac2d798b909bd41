<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmMotivo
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmMotivo))
        Me.pnlMotivo = New System.Windows.Forms.Panel()
        Me.lblOrden = New System.Windows.Forms.Label()
        Me.nudOrden = New System.Windows.Forms.NumericUpDown()
        Me.cbxGrupo = New Telerik.WinControls.UI.RadDropDownList()
        Me.lblGrupo = New System.Windows.Forms.Label()
        Me.chkEmerge = New System.Windows.Forms.CheckBox()
        Me.lblDialogo = New System.Windows.Forms.Label()
        Me.txtDialogo = New System.Windows.Forms.TextBox()
        Me.cbxCategoria = New System.Windows.Forms.ComboBox()
        Me.lblCategoria = New System.Windows.Forms.Label()
        Me.cbxPertenece = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtDescripcion = New System.Windows.Forms.TextBox()
        Me.cbxCatPadres = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.tvMotivo = New System.Windows.Forms.TreeView()
        Me.cmsBajas = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.btnHabilitarEstado = New System.Windows.Forms.ToolStripMenuItem()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.tsClienteCategoria = New System.Windows.Forms.ToolStrip()
        Me.TSBAgregar = New System.Windows.Forms.ToolStripButton()
        Me.TSBModificar = New System.Windows.Forms.ToolStripButton()
        Me.TSBBorrar = New System.Windows.Forms.ToolStripButton()
        Me.TSBGuardar = New System.Windows.Forms.ToolStripButton()
        Me.TSBCancelar = New System.Windows.Forms.ToolStripButton()
        Me.chkEliminados = New System.Windows.Forms.CheckBox()
        Me.pnlMotivo.SuspendLayout()
        CType(Me.nudOrden, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cbxGrupo,System.ComponentModel.ISupportInitialize).BeginInit
        Me.cmsBajas.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.tsClienteCategoria.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlMotivo
        '
        Me.pnlMotivo.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlMotivo.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.pnlMotivo.Controls.Add(Me.lblOrden)
        Me.pnlMotivo.Controls.Add(Me.nudOrden)
        Me.pnlMotivo.Controls.Add(Me.cbxGrupo)
        Me.pnlMotivo.Controls.Add(Me.lblGrupo)
        Me.pnlMotivo.Controls.Add(Me.chkEmerge)
        Me.pnlMotivo.Controls.Add(Me.lblDialogo)
        Me.pnlMotivo.Controls.Add(Me.txtDialogo)
        Me.pnlMotivo.Controls.Add(Me.cbxCategoria)
        Me.pnlMotivo.Controls.Add(Me.lblCategoria)
        Me.pnlMotivo.Controls.Add(Me.cbxPertenece)
        Me.pnlMotivo.Controls.Add(Me.Label1)
        Me.pnlMotivo.Controls.Add(Me.Label4)
        Me.pnlMotivo.Controls.Add(Me.txtDescripcion)
        Me.pnlMotivo.Controls.Add(Me.cbxCatPadres)
        Me.pnlMotivo.Controls.Add(Me.Label2)
        Me.pnlMotivo.Location = New System.Drawing.Point(12, 29)
        Me.pnlMotivo.Name = "pnlMotivo"
        Me.pnlMotivo.Size = New System.Drawing.Size(446, 238)
        Me.pnlMotivo.TabIndex = 9
        '
        'lblOrden
        '
        Me.lblOrden.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblOrden.AutoEllipsis = True
        Me.lblOrden.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblOrden.ForeColor = System.Drawing.Color.White
        Me.lblOrden.Location = New System.Drawing.Point(333, 187)
        Me.lblOrden.Name = "lblOrden"
        Me.lblOrden.Size = New System.Drawing.Size(50, 13)
        Me.lblOrden.TabIndex = 104
        Me.lblOrden.Text = "Orden:"
        Me.lblOrden.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'nudOrden
        '
        Me.nudOrden.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.nudOrden.Location = New System.Drawing.Point(389, 179)
        Me.nudOrden.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudOrden.Name = "nudOrden"
        Me.nudOrden.Size = New System.Drawing.Size(38, 21)
        Me.nudOrden.TabIndex = 103
        Me.nudOrden.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'cbxGrupo
        '
        Me.cbxGrupo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cbxGrupo.Location = New System.Drawing.Point(119, 207)
        Me.cbxGrupo.Name = "cbxGrupo"
        Me.cbxGrupo.Size = New System.Drawing.Size(199, 20)
        Me.cbxGrupo.TabIndex = 102
        Me.cbxGrupo.Visible = false
        '
        'lblGrupo
        '
        Me.lblGrupo.AutoSize = True
        Me.lblGrupo.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblGrupo.ForeColor = System.Drawing.Color.White
        Me.lblGrupo.Location = New System.Drawing.Point(66, 208)
        Me.lblGrupo.Name = "lblGrupo"
        Me.lblGrupo.Size = New System.Drawing.Size(47, 13)
        Me.lblGrupo.TabIndex = 16
        Me.lblGrupo.Text = "Grupo:"
        Me.lblGrupo.Visible = false
        '
        'chkEmerge
        '
        Me.chkEmerge.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkEmerge.AutoSize = True
        Me.chkEmerge.Location = New System.Drawing.Point(337, 154)
        Me.chkEmerge.Name = "chkEmerge"
        Me.chkEmerge.Size = New System.Drawing.Size(70, 17)
        Me.chkEmerge.TabIndex = 5
        Me.chkEmerge.Text = "Emerge"
        Me.chkEmerge.UseVisualStyleBackColor = True
        '
        'lblDialogo
        '
        Me.lblDialogo.AutoSize = True
        Me.lblDialogo.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDialogo.ForeColor = System.Drawing.Color.White
        Me.lblDialogo.Location = New System.Drawing.Point(1, 78)
        Me.lblDialogo.Name = "lblDialogo"
        Me.lblDialogo.Size = New System.Drawing.Size(112, 13)
        Me.lblDialogo.TabIndex = 13
        Me.lblDialogo.Text = "Texto Precargado:"
        '
        'txtDialogo
        '
        Me.txtDialogo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtDialogo.Location = New System.Drawing.Point(119, 59)
        Me.txtDialogo.Multiline = True
        Me.txtDialogo.Name = "txtDialogo"
        Me.txtDialogo.Size = New System.Drawing.Size(308, 88)
        Me.txtDialogo.TabIndex = 3
        '
        'cbxCategoria
        '
        Me.cbxCategoria.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cbxCategoria.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbxCategoria.DropDownWidth = 300
        Me.cbxCategoria.FormattingEnabled = True
        Me.cbxCategoria.IntegralHeight = False
        Me.cbxCategoria.ItemHeight = 13
        Me.cbxCategoria.Location = New System.Drawing.Point(119, 153)
        Me.cbxCategoria.MaxDropDownItems = 10
        Me.cbxCategoria.Name = "cbxCategoria"
        Me.cbxCategoria.Size = New System.Drawing.Size(199, 21)
        Me.cbxCategoria.TabIndex = 11
        '
        'lblCategoria
        '
        Me.lblCategoria.AutoSize = True
        Me.lblCategoria.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCategoria.ForeColor = System.Drawing.Color.White
        Me.lblCategoria.Location = New System.Drawing.Point(45, 155)
        Me.lblCategoria.Name = "lblCategoria"
        Me.lblCategoria.Size = New System.Drawing.Size(68, 13)
        Me.lblCategoria.TabIndex = 10
        Me.lblCategoria.Text = "Categoria:"
        '
        'cbxPertenece
        '
        Me.cbxPertenece.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cbxPertenece.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbxPertenece.DropDownWidth = 300
        Me.cbxPertenece.FormattingEnabled = True
        Me.cbxPertenece.Location = New System.Drawing.Point(119, 179)
        Me.cbxPertenece.Name = "cbxPertenece"
        Me.cbxPertenece.Size = New System.Drawing.Size(199, 21)
        Me.cbxPertenece.TabIndex = 15
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Location = New System.Drawing.Point(33, 182)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(80, 13)
        Me.Label1.TabIndex = 8
        Me.Label1.Text = "Pertenece a:"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.White
        Me.Label4.Location = New System.Drawing.Point(35, 35)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(78, 13)
        Me.Label4.TabIndex = 8
        Me.Label4.Text = "Descripción:"
        '
        'txtDescripcion
        '
        Me.txtDescripcion.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtDescripcion.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtDescripcion.Location = New System.Drawing.Point(119, 32)
        Me.txtDescripcion.Name = "txtDescripcion"
        Me.txtDescripcion.Size = New System.Drawing.Size(308, 21)
        Me.txtDescripcion.TabIndex = 2
        '
        'cbxCatPadres
        '
        Me.cbxCatPadres.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cbxCatPadres.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbxCatPadres.DropDownWidth = 420
        Me.cbxCatPadres.FormattingEnabled = True
        Me.cbxCatPadres.Location = New System.Drawing.Point(119, 5)
        Me.cbxCatPadres.Name = "cbxCatPadres"
        Me.cbxCatPadres.Size = New System.Drawing.Size(308, 21)
        Me.cbxCatPadres.TabIndex = 0
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label2.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.White
        Me.Label2.Location = New System.Drawing.Point(27, 8)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(86, 13)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "Motivo Padre:"
        '
        'tvMotivo
        '
        Me.tvMotivo.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tvMotivo.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.tvMotivo.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.tvMotivo.ContextMenuStrip = Me.cmsBajas
        Me.tvMotivo.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tvMotivo.ForeColor = System.Drawing.Color.White
        Me.tvMotivo.LineColor = System.Drawing.Color.White
        Me.tvMotivo.Location = New System.Drawing.Point(12, 32)
        Me.tvMotivo.Name = "tvMotivo"
        Me.tvMotivo.ShowNodeToolTips = True
        Me.tvMotivo.Size = New System.Drawing.Size(446, 167)
        Me.tvMotivo.TabIndex = 0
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
        'Panel1
        '
        Me.Panel1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel1.Controls.Add(Me.tsClienteCategoria)
        Me.Panel1.Controls.Add(Me.pnlMotivo)
        Me.Panel1.Location = New System.Drawing.Point(0, 205)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(470, 269)
        Me.Panel1.TabIndex = 10
        '
        'tsClienteCategoria
        '
        Me.tsClienteCategoria.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tsClienteCategoria.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.tsClienteCategoria.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TSBAgregar, Me.TSBModificar, Me.TSBBorrar, Me.TSBGuardar, Me.TSBCancelar})
        Me.tsClienteCategoria.Location = New System.Drawing.Point(0, 0)
        Me.tsClienteCategoria.Name = "tsClienteCategoria"
        Me.tsClienteCategoria.Size = New System.Drawing.Size(470, 25)
        Me.tsClienteCategoria.TabIndex = 8
        Me.tsClienteCategoria.Text = "ToolStrip2"
        '
        'TSBAgregar
        '
        Me.TSBAgregar.ForeColor = System.Drawing.SystemColors.ControlText
        Me.TSBAgregar.Image = Global.modComunicacion.My.Resources.Resources.add
        Me.TSBAgregar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TSBAgregar.Name = "TSBAgregar"
        Me.TSBAgregar.Size = New System.Drawing.Size(69, 22)
        Me.TSBAgregar.Text = "Agregar"
        '
        'TSBModificar
        '
        Me.TSBModificar.ForeColor = System.Drawing.SystemColors.ControlText
        Me.TSBModificar.Image = Global.modComunicacion.My.Resources.Resources.modif
        Me.TSBModificar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TSBModificar.Name = "TSBModificar"
        Me.TSBModificar.Size = New System.Drawing.Size(78, 22)
        Me.TSBModificar.Text = "Modificar"
        '
        'TSBBorrar
        '
        Me.TSBBorrar.ForeColor = System.Drawing.SystemColors.ControlText
        Me.TSBBorrar.Image = Global.modComunicacion.My.Resources.Resources.borrar
        Me.TSBBorrar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TSBBorrar.Name = "TSBBorrar"
        Me.TSBBorrar.Size = New System.Drawing.Size(86, 22)
        Me.TSBBorrar.Text = "Dar de Baja"
        '
        'TSBGuardar
        '
        Me.TSBGuardar.ForeColor = System.Drawing.SystemColors.ControlText
        Me.TSBGuardar.Image = Global.modComunicacion.My.Resources.Resources.disk
        Me.TSBGuardar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TSBGuardar.Name = "TSBGuardar"
        Me.TSBGuardar.Size = New System.Drawing.Size(69, 22)
        Me.TSBGuardar.Text = "Guardar"
        '
        'TSBCancelar
        '
        Me.TSBCancelar.ForeColor = System.Drawing.SystemColors.ControlText
        Me.TSBCancelar.Image = Global.modComunicacion.My.Resources.Resources.cross
        Me.TSBCancelar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TSBCancelar.Name = "TSBCancelar"
        Me.TSBCancelar.Size = New System.Drawing.Size(73, 22)
        Me.TSBCancelar.Text = "Cancelar"
        '
        'chkEliminados
        '
        Me.chkEliminados.AutoSize = True
        Me.chkEliminados.Location = New System.Drawing.Point(12, 9)
        Me.chkEliminados.Name = "chkEliminados"
        Me.chkEliminados.Size = New System.Drawing.Size(125, 17)
        Me.chkEliminados.TabIndex = 11
        Me.chkEliminados.Text = "Mostrar Inactivas"
        Me.chkEliminados.UseVisualStyleBackColor = True
        '
        'FrmMotivo
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.AutoValidate = System.Windows.Forms.AutoValidate.EnableAllowFocusChange
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(48, Byte), Integer), CType(CType(48, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(470, 475)
        Me.Controls.Add(Me.chkEliminados)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.tvMotivo)
        Me.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"),System.Drawing.Icon) 
        Me.Name = "FrmMotivo"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Motivos de Diálogos"
        Me.pnlMotivo.ResumeLayout(false)
        Me.pnlMotivo.PerformLayout
        CType(Me.nudOrden, System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.cbxGrupo,System.ComponentModel.ISupportInitialize).EndInit
        Me.cmsBajas.ResumeLayout(false)
        Me.Panel1.ResumeLayout(false)
        Me.Panel1.PerformLayout
        Me.tsClienteCategoria.ResumeLayout(false)
        Me.tsClienteCategoria.PerformLayout
        Me.ResumeLayout(false)
        Me.PerformLayout

End Sub

    Friend WithEvents pnlMotivo As Panel
    Friend WithEvents Label2 As Label
    Friend WithEvents tvMotivo As TreeView
    Friend WithEvents cbxCatPadres As ComboBox
    Friend WithEvents Label4 As Label
    Friend WithEvents txtDescripcion As TextBox
    Friend WithEvents Panel1 As Panel
    Friend WithEvents tsClienteCategoria As ToolStrip
    Friend WithEvents TSBAgregar As ToolStripButton
    Friend WithEvents TSBModificar As ToolStripButton
    Friend WithEvents TSBBorrar As ToolStripButton
    Friend WithEvents TSBCancelar As ToolStripButton
    Friend WithEvents TSBGuardar As ToolStripButton
    Friend WithEvents Label1 As Label
    Friend WithEvents cbxPertenece As ComboBox
    Friend WithEvents chkEmerge As CheckBox
    Friend WithEvents lblDialogo As Label
    Friend WithEvents txtDialogo As TextBox
    Friend WithEvents cbxCategoria As ComboBox
    Friend WithEvents lblCategoria As Label
    Friend WithEvents chkEliminados As CheckBox
    Friend WithEvents cmsBajas As ContextMenuStrip
    Friend WithEvents btnHabilitarEstado As ToolStripMenuItem
    Friend WithEvents lblGrupo As Label
    Friend WithEvents cbxGrupo As Telerik.WinControls.UI.RadDropDownList
    Friend WithEvents lblOrden As System.Windows.Forms.Label
    Friend WithEvents nudOrden As System.Windows.Forms.NumericUpDown
End Class
