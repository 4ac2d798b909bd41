<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class Form2
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.ComboBox1 = New System.Windows.Forms.ComboBox()
        Me.lblElegirEncuesta = New System.Windows.Forms.Label()
        Me.btnGuardar = New System.Windows.Forms.Button()
        Me.gbxEncuestas = New System.Windows.Forms.GroupBox()
        Me.btnEditar = New System.Windows.Forms.Button()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.gbxDetalle = New System.Windows.Forms.GroupBox()
        Me.lblDescripcion = New System.Windows.Forms.Label()
        Me.lblTituloEncuesta = New System.Windows.Forms.Label()
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.btnSalir = New System.Windows.Forms.Button()
        Me.gbxEncuestas.SuspendLayout()
        Me.gbxDetalle.SuspendLayout()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ComboBox1
        '
        Me.ComboBox1.Dock = System.Windows.Forms.DockStyle.Left
        Me.ComboBox1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox1.FormattingEnabled = True
        Me.ComboBox1.Location = New System.Drawing.Point(3, 29)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(242, 21)
        Me.ComboBox1.TabIndex = 0
        '
        'lblElegirEncuesta
        '
        Me.lblElegirEncuesta.AutoSize = True
        Me.lblElegirEncuesta.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblElegirEncuesta.Location = New System.Drawing.Point(3, 16)
        Me.lblElegirEncuesta.Name = "lblElegirEncuesta"
        Me.lblElegirEncuesta.Size = New System.Drawing.Size(81, 13)
        Me.lblElegirEncuesta.TabIndex = 8
        Me.lblElegirEncuesta.Text = "Elegir Encuesta"
        '
        'btnGuardar
        '
        Me.btnGuardar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnGuardar.Location = New System.Drawing.Point(498, 415)
        Me.btnGuardar.Name = "btnGuardar"
        Me.btnGuardar.Size = New System.Drawing.Size(115, 23)
        Me.btnGuardar.TabIndex = 12
        Me.btnGuardar.Text = "Guardar Encuesta"
        Me.btnGuardar.UseVisualStyleBackColor = True
        '
        'gbxEncuestas
        '
        Me.gbxEncuestas.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gbxEncuestas.Controls.Add(Me.btnEditar)
        Me.gbxEncuestas.Controls.Add(Me.ComboBox1)
        Me.gbxEncuestas.Controls.Add(Me.lblElegirEncuesta)
        Me.gbxEncuestas.Location = New System.Drawing.Point(12, 12)
        Me.gbxEncuestas.Name = "gbxEncuestas"
        Me.gbxEncuestas.Size = New System.Drawing.Size(659, 58)
        Me.gbxEncuestas.TabIndex = 14
        Me.gbxEncuestas.TabStop = False
        Me.gbxEncuestas.Text = "Encuestas"
        '
        'btnEditar
        '
        Me.btnEditar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnEditar.Location = New System.Drawing.Point(276, 27)
        Me.btnEditar.Name = "btnEditar"
        Me.btnEditar.Size = New System.Drawing.Size(117, 23)
        Me.btnEditar.TabIndex = 0
        Me.btnEditar.Text = "Completar Encuesta"
        Me.btnEditar.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel1.AutoScroll = True
        Me.Panel1.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Panel1.Location = New System.Drawing.Point(3, 16)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(653, 314)
        Me.Panel1.TabIndex = 1
        '
        'gbxDetalle
        '
        Me.gbxDetalle.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gbxDetalle.Controls.Add(Me.lblDescripcion)
        Me.gbxDetalle.Controls.Add(Me.lblTituloEncuesta)
        Me.gbxDetalle.Controls.Add(Me.Panel1)
        Me.gbxDetalle.Location = New System.Drawing.Point(12, 76)
        Me.gbxDetalle.Name = "gbxDetalle"
        Me.gbxDetalle.Size = New System.Drawing.Size(659, 333)
        Me.gbxDetalle.TabIndex = 15
        Me.gbxDetalle.TabStop = False
        Me.gbxDetalle.Text = "Detalle"
        '
        'lblDescripcion
        '
        Me.lblDescripcion.AutoSize = True
        Me.lblDescripcion.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDescripcion.ForeColor = System.Drawing.Color.RoyalBlue
        Me.lblDescripcion.Location = New System.Drawing.Point(13, 41)
        Me.lblDescripcion.Name = "lblDescripcion"
        Me.lblDescripcion.Size = New System.Drawing.Size(583, 16)
        Me.lblDescripcion.TabIndex = 2
        Me.lblDescripcion.Text = "Nos permite conocer las preferencias de los clientes con respecto a sabores y pla" &
    "tos preferidos."
        '
        'lblTituloEncuesta
        '
        Me.lblTituloEncuesta.AutoSize = True
        Me.lblTituloEncuesta.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTituloEncuesta.ForeColor = System.Drawing.Color.RoyalBlue
        Me.lblTituloEncuesta.Location = New System.Drawing.Point(13, 16)
        Me.lblTituloEncuesta.Name = "lblTituloEncuesta"
        Me.lblTituloEncuesta.Size = New System.Drawing.Size(87, 18)
        Me.lblTituloEncuesta.TabIndex = 2
        Me.lblTituloEncuesta.Text = "SABORES"
        '
        'ErrorProvider1
        '
        Me.ErrorProvider1.ContainerControl = Me
        '
        'btnSalir
        '
        Me.btnSalir.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSalir.Location = New System.Drawing.Point(619, 415)
        Me.btnSalir.Name = "btnSalir"
        Me.btnSalir.Size = New System.Drawing.Size(52, 23)
        Me.btnSalir.TabIndex = 16
        Me.btnSalir.Text = "Salir"
        Me.btnSalir.UseVisualStyleBackColor = True
        '
        'Form2
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.AutoValidate = System.Windows.Forms.AutoValidate.EnableAllowFocusChange
        Me.ClientSize = New System.Drawing.Size(683, 450)
        Me.Controls.Add(Me.btnSalir)
        Me.Controls.Add(Me.gbxDetalle)
        Me.Controls.Add(Me.gbxEncuestas)
        Me.Controls.Add(Me.btnGuardar)
        Me.Name = "Form2"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Form2"
        Me.gbxEncuestas.ResumeLayout(False)
        Me.gbxEncuestas.PerformLayout()
        Me.gbxDetalle.ResumeLayout(False)
        Me.gbxDetalle.PerformLayout()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents ComboBox1 As ComboBox
    Friend WithEvents lblElegirEncuesta As Label
    Friend WithEvents btnGuardar As Button
    Friend WithEvents gbxEncuestas As GroupBox
    Friend WithEvents Panel1 As Panel
    Friend WithEvents gbxDetalle As GroupBox
    Friend WithEvents lblTituloEncuesta As Label
    Friend WithEvents btnEditar As Button
    Friend WithEvents ErrorProvider1 As ErrorProvider
    Friend WithEvents lblDescripcion As Label
    Friend WithEvents btnSalir As Button
End Class
