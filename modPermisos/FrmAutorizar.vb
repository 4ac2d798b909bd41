Imports modEntities
Imports modEstilos

''' <summary>
''' Another user who holds the permission authorizes the action with their user name and password:
''' DialogResult is OK only then.
''' </summary>
Public Class FrmAutorizar
    Inherits Form
    Public ReadOnly tbxUsuario As New TextBox With {.Location = New Point(100, 40), .Width = 300}
    Public ReadOnly tbxClave As New TextBox With {.Location = New Point(100, 70), .Width = 300, .UseSystemPasswordChar = True}
    Public WithEvents btnAceptar As New Button With {.Text = "Aceptar", .Location = New Point(244, 105)}
    Private ReadOnly permiso As String
    Private ReadOnly nivel As Integer

    Public Sub New(sesion As ClsVariablesSesion, permiso As String, nivel As String)
        Me.permiso = permiso
        ' A level that is not numeric, such as "", becomes 0, so any level held for the permission
        ' passes Autoriza's nivel >= test.
        Me.nivel = If(IsNumeric(nivel), CInt(nivel), 0)
        Text = "Autorización"
        ClientSize = New Size(420, 140)
        FormBorderStyle = FormBorderStyle.FixedDialog
        StartPosition = FormStartPosition.CenterParent
        ' Cancelar closes the dialog through its DialogResult alone, with no handler.
        Dim btnCancelar As New Button With {.Text = "Cancelar", .Location = New Point(325, 105), .DialogResult = DialogResult.Cancel}
        Controls.AddRange({New Label With {.Text = "Requiere autorización: " & permiso, .Location = New Point(10, 10), .AutoSize = True},
                           New Label With {.Text = "Usuario:", .Location = New Point(10, 43), .AutoSize = True}, tbxUsuario,
                           New Label With {.Text = "Contraseña:", .Location = New Point(10, 73), .AutoSize = True}, tbxClave,
                           btnAceptar, btnCancelar})
        ' Enter presses Aceptar and Escape presses Cancelar.
        AcceptButton = btnAceptar
        CancelButton = btnCancelar
        ' Styling comes last because AplicarEstilo walks only the controls present at the call.
        ClsEstilo.AplicarEstilo(Me, sesion)
    End Sub

    Private Sub btnAceptar_Click(sender As Object, e As EventArgs) Handles btnAceptar.Click
        ' Loads every user and compares name and password in memory with exact, case-sensitive
        ' equality; when names repeat, the first matching row wins.
        Dim u = usuario.FillList(ClsVariablesSesion.Instancia.getConn).Find(Function(x) x.usuario = tbxUsuario.Text AndAlso CStr(x.getAdicional("clave")) = tbxClave.Text)
        ' Wrong name, wrong password and a missing permission give the same message, and the
        ' dialog stays open for another try.
        If u Is Nothing OrElse Not usuario_autorizado.Autoriza(u.id, permiso, nivel) Then
            MessageBox.Show("Usuario o contraseña incorrectos, o el usuario no tiene el permiso: " & permiso, "Atención", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return
        End If
        ' Setting DialogResult closes the modal dialog and hands OK to the caller of ShowDialog.
        DialogResult = DialogResult.OK
    End Sub
End Class
