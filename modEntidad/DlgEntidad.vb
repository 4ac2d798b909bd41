Imports modEntities
Imports modEstilos

''' <summary>The entity picker: search by surname and name; Aceptar leaves the chosen entidad in Tag.</summary>
Public Class DlgEntidad
    Inherits Form

    Public ReadOnly txtBuscar As New TextBox With {.Location = New Point(12, 12), .Width = 330}
    Public WithEvents btnBuscar As New Button With {.Text = "Buscar", .Location = New Point(350, 10), .Width = 90}
    Public WithEvents dgvEntidades As New DataGridView With {
        .Location = New Point(12, 42), .Size = New Size(428, 250), .AutoGenerateColumns = False, .ReadOnly = True,
        .AllowUserToAddRows = False, .SelectionMode = DataGridViewSelectionMode.FullRowSelect, .MultiSelect = False,
        .RowHeadersVisible = False, .Anchor = AnchorStyles.Top Or AnchorStyles.Bottom Or AnchorStyles.Left Or AnchorStyles.Right}
    Public WithEvents btnAceptar As New Button With {.Text = "Aceptar", .Location = New Point(254, 302), .Width = 90, .Anchor = AnchorStyles.Bottom Or AnchorStyles.Right}
    Public ReadOnly btnCancelar As New Button With {.Text = "Cancelar", .Location = New Point(350, 302), .Width = 90, .DialogResult = DialogResult.Cancel, .Anchor = AnchorStyles.Bottom Or AnchorStyles.Right}

    Public Sub New(sesion As ClsVariablesSesion)
        Text = "Buscar Entidad"
        ClientSize = New Size(452, 336)
        StartPosition = FormStartPosition.CenterParent
        ' DataPropertyName binds to properties of the rows that btnBuscar puts in DataSource, and
        ' with AutoGenerateColumns off only these two columns show.
        dgvEntidades.Columns.Add(New DataGridViewTextBoxColumn With {.HeaderText = "Apellido y Nombre", .DataPropertyName = "ApeyNom", .Width = 260})
        dgvEntidades.Columns.Add(New DataGridViewTextBoxColumn With {.HeaderText = "Teléfonos", .DataPropertyName = "v_telefonos", .AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill})
        Controls.AddRange({txtBuscar, btnBuscar, dgvEntidades, btnAceptar, btnCancelar})
        ' Enter in the search box runs the search, not the choice; choosing takes Aceptar or a
        ' double click.
        AcceptButton = btnBuscar
        CancelButton = btnCancelar
        ClsEstilo.AplicarEstilo(Me, sesion)
    End Sub

    Private Sub btnBuscar_Click(sender As Object, e As EventArgs) Handles btnBuscar.Click
        ' Searches with the trimmed text over the session singleton's connection, not the sesion
        ' passed to New, and each search replaces the whole list.
        dgvEntidades.DataSource = entidad.FillListByApeyNom(txtBuscar.Text.Trim, ClsVariablesSesion.Instancia.getConn)
    End Sub

    Private Sub Elegir(sender As Object, e As EventArgs) Handles btnAceptar.Click, dgvEntidades.CellDoubleClick
        ' Before any search, or when the search found nothing, there is no current row, so the
        ' dialog stays open.
        If dgvEntidades.CurrentRow Is Nothing Then Return
        Tag = dgvEntidades.CurrentRow.DataBoundItem
        ' btnAceptar carries no DialogResult of its own, so this assignment is what closes the
        ' modal dialog; Tag is set first, so it is ready when ShowDialog returns OK.
        DialogResult = DialogResult.OK
    End Sub
End Class
