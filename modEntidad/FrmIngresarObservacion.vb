''' <summary>Asks for a text of at most largoMaximo characters; on Aceptar Tag holds it.</summary>
Public Class FrmIngresarObservacion
    Inherits Form
    Public ReadOnly tbxTexto As New TextBox With {.Multiline = True, .Dock = DockStyle.Fill, .ScrollBars = ScrollBars.Vertical}

    Public Sub New(titulo As String, etiqueta As String, texto As String, largoMaximo As Integer)
        Text = titulo
        Size = New Size(450, 250)
        StartPosition = FormStartPosition.CenterParent
        ' MaxLength limits typing and pasting only, so a longer texto assigned next is kept whole.
        tbxTexto.MaxLength = largoMaximo
        tbxTexto.Text = texto
        Dim btnAceptar As New Button With {.Text = "Aceptar", .DialogResult = DialogResult.OK, .Dock = DockStyle.Right}
        Dim btnCancelar As New Button With {.Text = "Cancelar", .DialogResult = DialogResult.Cancel, .Dock = DockStyle.Right}
        Dim botones As New Panel With {.Dock = DockStyle.Bottom, .Height = 30}
        botones.Controls.AddRange({btnAceptar, btnCancelar})
        ' The last control added docks first: botones takes the bottom, the label takes the top,
        ' and the text box fills what is left.
        Controls.AddRange({tbxTexto, New Label With {.Text = etiqueta, .Dock = DockStyle.Top}, botones})
        ' With no AcceptButton, Enter makes a new line in the text box.
        CancelButton = btnCancelar
    End Sub

    Protected Overrides Sub OnFormClosing(e As FormClosingEventArgs)
        ' Set on every close, Cancel included, so callers read Tag only after OK.
        Tag = tbxTexto.Text
        MyBase.OnFormClosing(e)
    End Sub
End Class
