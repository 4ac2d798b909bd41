''' <summary>A search box for a grid: typing selects the rows where some cell shows the text.</summary>
Public Class GridFinder
    Inherits UserControl

    Public WithEvents txtBuscar As New TextBox With {.Dock = DockStyle.Top}
    Private ReadOnly lblBuscar As New Label With {.Text = "Buscar:", .Dock = DockStyle.Top, .AutoSize = True}

    ''' <summary>The grid to search in.</summary>
    Public Property Grilla As DataGridView

    Public Sub New()
        Controls.Add(txtBuscar)
        Controls.Add(lblBuscar)
    End Sub

    Private Sub txtBuscar_TextChanged(sender As Object, e As EventArgs) Handles txtBuscar.TextChanged
        If Grilla Is Nothing Then Return
        Grilla.ClearSelection()
        Dim texto = txtBuscar.Text.Trim
        If texto = "" Then Return
        Dim filas = Grilla.Rows.Cast(Of DataGridViewRow).Where(Function(f) f.Cells.Cast(Of DataGridViewCell).Any(
            Function(c) c.Visible AndAlso CStr(c.FormattedValue).IndexOf(texto, StringComparison.OrdinalIgnoreCase) >= 0)).ToList
        If filas.Count = 0 Then Return
        ' The first match becomes the current row; a grid that allows it keeps every match selected.
        Grilla.CurrentCell = filas(0).Cells.Cast(Of DataGridViewCell).First(Function(c) c.Visible)
        For Each fila In If(Grilla.MultiSelect, filas, filas.Take(1))
            fila.Selected = True
        Next
    End Sub
End Class
