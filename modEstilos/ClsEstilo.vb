Imports modEntities

''' <summary>The program's look, applied in one place to every form.</summary>
Public Class ClsEstilo
    Public Shared Sub AplicarEstilo(frm As Form, sesion As ClsVariablesSesion)
        ' A form keeps the font and colour its designer gave it.
        If frm.Font.Equals(Control.DefaultFont) Then frm.Font = New Font("Microsoft Sans Serif", 8.25!)
        If frm.BackColor = Control.DefaultBackColor Then frm.BackColor = Color.WhiteSmoke
        Dim mono = Type.GetType("Mono.Runtime") IsNot Nothing
        Dim controles = Todos(frm).ToList
        ' A grid laid out in the designer shows only its own columns.
        For Each dgv In controles.OfType(Of DataGridView)
            dgv.AutoGenerateColumns = dgv.Columns.Count = 0
            If mono Then GrillasMono.Preparar(dgv)
        Next
        If mono Then ControlesMono.Preparar(controles)
    End Sub

    Private Shared Function Todos(c As Control) As IEnumerable(Of Control)
        Return c.Controls.Cast(Of Control).SelectMany(Function(h) {h}.Concat(Todos(h)))
    End Function
End Class
