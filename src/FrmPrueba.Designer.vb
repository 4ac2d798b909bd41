<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmPrueba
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
        Me.dgvCategorias = New System.Windows.Forms.DataGridView()
        Me.colDescripcion = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colPertenece = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colEditable = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.btnDesbloquear = New System.Windows.Forms.Button()
        Me.lblBloqueado = New System.Windows.Forms.Label()
        CType(Me.dgvCategorias, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'dgvCategorias
        '
        Me.dgvCategorias.AllowUserToAddRows = False
        Me.dgvCategorias.AllowUserToDeleteRows = False
        Me.dgvCategorias.AllowUserToResizeRows = False
        Me.dgvCategorias.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvCategorias.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.dgvCategorias.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvCategorias.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colDescripcion, Me.colPertenece, Me.colEditable})
        Me.dgvCategorias.Location = New System.Drawing.Point(12, 38)
        Me.dgvCategorias.MultiSelect = False
        Me.dgvCategorias.Name = "dgvCategorias"
        Me.dgvCategorias.RowHeadersVisible = False
        Me.dgvCategorias.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.dgvCategorias.Size = New System.Drawing.Size(380, 229)
        Me.dgvCategorias.TabIndex = 0
        '
        'colDescripcion
        '
        Me.colDescripcion.DataPropertyName = "descripcion"
        Me.colDescripcion.HeaderText = "Descripción"
        Me.colDescripcion.Name = "colDescripcion"
        Me.colDescripcion.ReadOnly = True
        Me.colDescripcion.Width = 88
        '
        'colPertenece
        '
        Me.colPertenece.DataPropertyName = "pertenece"
        Me.colPertenece.HeaderText = "Pertenece"
        Me.colPertenece.Name = "colPertenece"
        Me.colPertenece.ReadOnly = True
        Me.colPertenece.Width = 81
        '
        'colEditable
        '
        Me.colEditable.HeaderText = "Editable"
        Me.colEditable.Name = "colEditable"
        Me.colEditable.Width = 70
        '
        'btnDesbloquear
        '
        Me.btnDesbloquear.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnDesbloquear.Location = New System.Drawing.Point(10, 273)
        Me.btnDesbloquear.Name = "btnDesbloquear"
        Me.btnDesbloquear.Size = New System.Drawing.Size(75, 23)
        Me.btnDesbloquear.TabIndex = 1
        Me.btnDesbloquear.Text = "Desbloquear"
        Me.btnDesbloquear.UseVisualStyleBackColor = True
        '
        'lblBloqueado
        '
        Me.lblBloqueado.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblBloqueado.AutoSize = True
        Me.lblBloqueado.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBloqueado.Location = New System.Drawing.Point(110, 276)
        Me.lblBloqueado.Name = "lblBloqueado"
        Me.lblBloqueado.Size = New System.Drawing.Size(57, 17)
        Me.lblBloqueado.TabIndex = 2
        Me.lblBloqueado.Text = "Label1"
        '
        'FrmPrueba
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(404, 302)
        Me.Controls.Add(Me.lblBloqueado)
        Me.Controls.Add(Me.btnDesbloquear)
        Me.Controls.Add(Me.dgvCategorias)
        Me.KeyPreview = True
        Me.Name = "FrmPrueba"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Prueba"
        CType(Me.dgvCategorias, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents dgvCategorias As DataGridView
    Friend WithEvents colDescripcion As DataGridViewTextBoxColumn
    Friend WithEvents colPertenece As DataGridViewTextBoxColumn
    Friend WithEvents colEditable As DataGridViewTextBoxColumn
    Friend WithEvents btnDesbloquear As Button
    Friend WithEvents lblBloqueado As Label
End Class
