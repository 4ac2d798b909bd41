Imports modEntities
Imports modEstilos

''' <summary>The dialogue of a communication: its lines, oldest first.</summary>
Public Class FrmDialogos
    Inherits Form

    Friend ReadOnly dgvLineas As New DataGridView With {
        .Dock = DockStyle.Fill, .AutoGenerateColumns = False, .ReadOnly = True, .AllowUserToAddRows = False,
        .SelectionMode = DataGridViewSelectionMode.FullRowSelect, .RowHeadersVisible = False,
        .AutoSizeRowsMode = DataGridViewAutoSizeRowsMode.AllCells}

    ''' <summary>Both callers pass True, False as p2, p3; their meaning is not known and the list does not depend on them.</summary>
    Public Sub New(comunicacion As comunicacion, p2 As Boolean, p3 As Boolean)
        Text = "Diálogos de la comunicación " & comunicacion.id
        ClientSize = New Size(760, 360)
        Dim columnas = {("Fecha", "fechahora", 110), ("Usuario", "vUsuario", 90), ("Motivo", "vMotivo", 150), ("Observaciones", "observaciones", 0), ("Valoración", "valoracion", 80)}
        For Each c In columnas
            dgvLineas.Columns.Add(New DataGridViewTextBoxColumn With {.HeaderText = c.Item1, .DataPropertyName = c.Item2, .Width = Math.Max(c.Item3, 5),
                                  .AutoSizeMode = If(c.Item3 = 0, DataGridViewAutoSizeColumnMode.Fill, DataGridViewAutoSizeColumnMode.NotSet)})
        Next
        dgvLineas.Columns(3).DefaultCellStyle.WrapMode = DataGridViewTriState.True
        Controls.Add(dgvLineas)
        ClsEstilo.AplicarEstilo(Me, ClsVariablesSesion.Instancia)
        dgvLineas.DataSource = comunicacion_linea.FillListByComunicacion(comunicacion.id, ClsVariablesSesion.Instancia.getConn)
    End Sub
End Class
