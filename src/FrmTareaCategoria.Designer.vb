<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmTareaCategoria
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmTareaCategoria))
        Me.trvTareaCat = New System.Windows.Forms.TreeView
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.ToolStrip2 = New System.Windows.Forms.ToolStrip
        Me.TSBAgregar = New System.Windows.Forms.ToolStripButton
        Me.TSBModificar = New System.Windows.Forms.ToolStripButton
        Me.TSBBorrar = New System.Windows.Forms.ToolStripButton
        Me.TSBCancelar = New System.Windows.Forms.ToolStripButton
        Me.TSBGuardar = New System.Windows.Forms.ToolStripButton
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.Label1 = New System.Windows.Forms.Label
        Me.cbxProceso = New System.Windows.Forms.ComboBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.txtCategoria = New System.Windows.Forms.TextBox
        Me.cbxPadre = New System.Windows.Forms.ComboBox
        Me.Panel1.SuspendLayout()
        Me.ToolStrip2.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'trvTareaCat
        '
        Me.trvTareaCat.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.trvTareaCat.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.trvTareaCat.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.trvTareaCat.ForeColor = System.Drawing.Color.White
        Me.trvTareaCat.Location = New System.Drawing.Point(12, 12)
        Me.trvTareaCat.Name = "trvTareaCat"
        Me.trvTareaCat.Size = New System.Drawing.Size(448, 296)
        Me.trvTareaCat.TabIndex = 1
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.ToolStrip2)
        Me.Panel1.Controls.Add(Me.Panel2)
        Me.Panel1.Location = New System.Drawing.Point(12, 323)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(448, 133)
        Me.Panel1.TabIndex = 7
        '
        'ToolStrip2
        '
        Me.ToolStrip2.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.ToolStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TSBAgregar, Me.TSBModificar, Me.TSBBorrar, Me.TSBCancelar, Me.TSBGuardar})
        Me.ToolStrip2.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip2.Name = "ToolStrip2"
        Me.ToolStrip2.Size = New System.Drawing.Size(448, 25)
        Me.ToolStrip2.TabIndex = 6
        Me.ToolStrip2.Text = "ToolStrip2"
        '
        'TSBAgregar
        '
        Me.TSBAgregar.ForeColor = System.Drawing.Color.Black
        Me.TSBAgregar.Image = My.Resources.Resources.add
        Me.TSBAgregar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TSBAgregar.Name = "TSBAgregar"
        Me.TSBAgregar.Size = New System.Drawing.Size(69, 22)
        Me.TSBAgregar.Text = "Agregar"
        '
        'TSBModificar
        '
        Me.TSBModificar.ForeColor = System.Drawing.Color.Black
        Me.TSBModificar.Image = My.Resources.Resources.modif
        Me.TSBModificar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TSBModificar.Name = "TSBModificar"
        Me.TSBModificar.Size = New System.Drawing.Size(78, 22)
        Me.TSBModificar.Text = "Modificar"
        '
        'TSBBorrar
        '
        Me.TSBBorrar.ForeColor = System.Drawing.Color.Black
        Me.TSBBorrar.Image = My.Resources.Resources.cross
        Me.TSBBorrar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TSBBorrar.Name = "TSBBorrar"
        Me.TSBBorrar.Size = New System.Drawing.Size(59, 22)
        Me.TSBBorrar.Text = "Borrar"
        '
        'TSBCancelar
        '
        Me.TSBCancelar.ForeColor = System.Drawing.Color.Black
        Me.TSBCancelar.Image = My.Resources.Resources.cross
        Me.TSBCancelar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TSBCancelar.Name = "TSBCancelar"
        Me.TSBCancelar.Size = New System.Drawing.Size(73, 22)
        Me.TSBCancelar.Text = "Cancelar"
        '
        'TSBGuardar
        '
        Me.TSBGuardar.ForeColor = System.Drawing.Color.Black
        Me.TSBGuardar.Image = My.Resources.Resources.disk
        Me.TSBGuardar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TSBGuardar.Name = "TSBGuardar"
        Me.TSBGuardar.Size = New System.Drawing.Size(69, 22)
        Me.TSBGuardar.Text = "Guardar"
        '
        'Panel2
        '
        Me.Panel2.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Panel2.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Panel2.Controls.Add(Me.Label1)
        Me.Panel2.Controls.Add(Me.cbxProceso)
        Me.Panel2.Controls.Add(Me.Label3)
        Me.Panel2.Controls.Add(Me.Label2)
        Me.Panel2.Controls.Add(Me.txtCategoria)
        Me.Panel2.Controls.Add(Me.cbxPadre)
        Me.Panel2.Location = New System.Drawing.Point(2, 28)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(439, 94)
        Me.Panel2.TabIndex = 5
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(204, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label1.Location = New System.Drawing.Point(9, 66)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(62, 14)
        Me.Label1.TabIndex = 7
        Me.Label1.Text = "Proceso:"
        '
        'cbxProceso
        '
        Me.cbxProceso.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbxProceso.FormattingEnabled = True
        Me.cbxProceso.Location = New System.Drawing.Point(131, 64)
        Me.cbxProceso.Name = "cbxProceso"
        Me.cbxProceso.Size = New System.Drawing.Size(296, 21)
        Me.cbxProceso.TabIndex = 6
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(204, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label3.Location = New System.Drawing.Point(9, 40)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(74, 14)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "Categoría:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(204, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label2.Location = New System.Drawing.Point(9, 13)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(115, 14)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "Categoría Padre:"
        '
        'txtCategoria
        '
        Me.txtCategoria.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtCategoria.Location = New System.Drawing.Point(131, 38)
        Me.txtCategoria.Name = "txtCategoria"
        Me.txtCategoria.Size = New System.Drawing.Size(296, 20)
        Me.txtCategoria.TabIndex = 3
        '
        'cbxPadre
        '
        Me.cbxPadre.FormattingEnabled = True
        Me.cbxPadre.Location = New System.Drawing.Point(130, 11)
        Me.cbxPadre.Name = "cbxPadre"
        Me.cbxPadre.Size = New System.Drawing.Size(296, 21)
        Me.cbxPadre.TabIndex = 1
        '
        'FrmTareaCategoria
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(48, Byte), Integer), CType(CType(48, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(472, 463)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.trvTareaCat)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximumSize = New System.Drawing.Size(488, 502)
        Me.MinimumSize = New System.Drawing.Size(488, 502)
        Me.Name = "FrmTareaCategoria"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Categorías y Sub Categorías de Tareas"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ToolStrip2.ResumeLayout(False)
        Me.ToolStrip2.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents trvTareaCat As System.Windows.Forms.TreeView
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents ToolStrip2 As System.Windows.Forms.ToolStrip
    Friend WithEvents TSBAgregar As System.Windows.Forms.ToolStripButton
    Friend WithEvents TSBModificar As System.Windows.Forms.ToolStripButton
    Friend WithEvents TSBBorrar As System.Windows.Forms.ToolStripButton
    Friend WithEvents TSBCancelar As System.Windows.Forms.ToolStripButton
    Friend WithEvents TSBGuardar As System.Windows.Forms.ToolStripButton
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtCategoria As System.Windows.Forms.TextBox
    Friend WithEvents cbxPadre As System.Windows.Forms.ComboBox
    Friend WithEvents cbxProceso As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
End Class
