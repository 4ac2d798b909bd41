Imports modEntities

''' <summary>The program's look, applied in one place to every form.</summary>
Public Class ClsEstilo
    Public Shared Sub AplicarEstilo(frm As Form, sesion As ClsVariablesSesion)
        frm.Font = New Font("Microsoft Sans Serif", 8.25!)
        frm.BackColor = Color.WhiteSmoke
    End Sub
End Class
