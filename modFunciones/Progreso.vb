''' <summary>A small wait window shown while a search runs.</summary>
Partial Public Module FuncUtiles
    ''' <summary>Shows the wait window (not modal) and returns it.</summary>
    Public Function CargarBarraDeProgreso() As Form
        Dim frm As New Form With {.Text = "Espere por favor...", .ClientSize = New Size(260, 50), .FormBorderStyle = FormBorderStyle.FixedToolWindow,
                                  .StartPosition = FormStartPosition.CenterScreen, .ControlBox = False, .ShowInTaskbar = False, .TopMost = True}
        frm.Controls.Add(New ProgressBar With {.Style = ProgressBarStyle.Marquee, .Location = New Point(15, 15), .Width = 230})
        frm.Show()
        Application.DoEvents()
        Return frm
    End Function

    ''' <summary>Closes the wait window (one never shown or already closed too).</summary>
    Public Sub CerrarBarraDeProgreso(frm As Form)
        If frm IsNot Nothing AndAlso Not frm.IsDisposed Then frm.Close()
    End Sub

    ''' <summary>
    ''' The key a numeric text box keeps: digits, control keys and, when decimales is above 0, one
    ''' decimal separator with at most that many digits after it; any other key gives Chr(0).
    ''' </summary>
    Public Function contDecimal(ctrl As Object, tecla As Char, flag As Boolean, decimales As Integer) As Char
        Dim texto = CStr(CType(ctrl, TextBox).Text)
        Dim sep = Globalization.CultureInfo.CurrentCulture.NumberFormat.NumberDecimalSeparator(0)
        If Char.IsControl(tecla) Then Return tecla
        If tecla = "."c OrElse tecla = ","c Then Return If(decimales > 0 AndAlso Not texto.Contains(sep), sep, ChrW(0))
        If Not Char.IsDigit(tecla) Then Return ChrW(0)
        Dim i = texto.IndexOf(sep)
        Return If(i >= 0 AndAlso texto.Length - i > decimales AndAlso CType(ctrl, TextBox).SelectionStart > i, ChrW(0), tecla)
    End Function
End Module
