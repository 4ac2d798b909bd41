Imports modEntities

''' <summary>The program's look, applied in one place to every form.</summary>
Public Class ClsEstilo
    Public Shared Sub AplicarEstilo(frm As Form, sesion As ClsVariablesSesion)
        frm.Font = New Font("Microsoft Sans Serif", 8.25!)
        frm.BackColor = Color.WhiteSmoke
        ' A grid laid out in the designer shows only its own columns.
        For Each dgv In Todos(frm).OfType(Of DataGridView)
            dgv.AutoGenerateColumns = dgv.Columns.Count = 0
            ' Mono raises DataBindingComplete when a grid's source is set, not when its list is reset
            ' (ResetBindings): raise it once the rows have changed, as Windows does.
            If Type.GetType("Mono.Runtime") IsNot Nothing Then
                Dim g = dgv, pendiente = False
                AddHandler g.Rows.CollectionChanged, Sub()
                                                         If pendiente OrElse Not g.IsHandleCreated Then Return
                                                         pendiente = True
                                                         g.BeginInvoke(Sub()
                                                                           pendiente = False
                                                                           Completar(g)
                                                                       End Sub)
                                                     End Sub
            End If
        Next
    End Sub

    Private Shared Sub Completar(dgv As DataGridView)
        GetType(DataGridView).GetMethod("OnDataBindingComplete", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).
            Invoke(dgv, {New DataGridViewBindingCompleteEventArgs(ComponentModel.ListChangedType.Reset)})
    End Sub

    Private Shared Function Todos(c As Control) As IEnumerable(Of Control)
        Return c.Controls.Cast(Of Control).SelectMany(Function(h) {h}.Concat(Todos(h)))
    End Function
End Class
