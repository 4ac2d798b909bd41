''' <summary>
''' A picker: a search box, the rows whose text holds what is typed, and Aceptar / Cancelar. On
''' Aceptar (or Enter, or a double click) Tag holds the chosen row (the chosen rows when several
''' may be chosen).
''' </summary>
Public Class DlgBusqueda
    Inherits Form
    Public WithEvents tbxBuscar As New TextBox With {.Dock = DockStyle.Top}
    Public WithEvents dgv As New DataGridView With {.Dock = DockStyle.Fill, .ReadOnly = True, .AllowUserToAddRows = False,
        .SelectionMode = DataGridViewSelectionMode.FullRowSelect, .RowHeadersVisible = False, .AutoGenerateColumns = False,
        .AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill}
    Public WithEvents btnAceptar As New Button With {.Text = "Aceptar", .DialogResult = DialogResult.OK, .Dock = DockStyle.Right}
    Private ReadOnly btnCancelar As New Button With {.Text = "Cancelar", .DialogResult = DialogResult.Cancel, .Dock = DockStyle.Right}
    Private filtrar As Func(Of String, IList)
    Private elegir As Func(Of Object)

    ''' <summary>Rows and the text each is searched by; columnas are the properties shown.</summary>
    Protected Sub Iniciar(Of T)(titulo As String, filas As List(Of T), texto As Func(Of T, String), varias As Boolean, ParamArray columnas() As String)
        Text = titulo
        Size = New Size(600, 400)
        StartPosition = FormStartPosition.CenterParent
        dgv.MultiSelect = varias
        For Each c In columnas
            dgv.Columns.Add(New DataGridViewTextBoxColumn With {.DataPropertyName = c, .HeaderText = c})
        Next
        Dim botones As New Panel With {.Dock = DockStyle.Bottom, .Height = 30}
        botones.Controls.AddRange({btnAceptar, btnCancelar})
        Controls.AddRange({dgv, tbxBuscar, botones})
        AcceptButton = btnAceptar
        CancelButton = btnCancelar
        filtrar = Function(s) filas.FindAll(Function(x) texto(x).ToUpper.Contains(s.Trim.ToUpper))
        elegir = Function() If(varias, CObj(dgv.SelectedRows.Cast(Of DataGridViewRow).OrderBy(Function(r) r.Index).Select(Function(r) CType(r.DataBoundItem, T)).ToList),
                                  If(dgv.CurrentRow Is Nothing, Nothing, dgv.CurrentRow.DataBoundItem))
        dgv.DataSource = filtrar("")
    End Sub

    Private Sub tbxBuscar_TextChanged(sender As Object, e As EventArgs) Handles tbxBuscar.TextChanged
        dgv.DataSource = filtrar(tbxBuscar.Text)
    End Sub

    Private Sub dgv_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgv.CellDoubleClick
        If e.RowIndex >= 0 Then btnAceptar.PerformClick()
    End Sub

    Protected Overrides Sub OnFormClosing(e As FormClosingEventArgs)
        Tag = elegir()
        If DialogResult = DialogResult.OK AndAlso Tag Is Nothing Then e.Cancel = True
        MyBase.OnFormClosing(e)
    End Sub
End Class
