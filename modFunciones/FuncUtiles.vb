Imports Telerik.WinControls.UI

''' <summary>Small helpers the screens share.</summary>
Public Module FuncUtiles
    ''' <summary>Widens the drop-down list so its longest item shows whole.</summary>
    Public Sub cbxAjustaAnchoLista(cbx As RadDropDownList)
        Dim ancho = cbx.Width
        For Each item In cbx.Items
            ancho = Math.Max(ancho, TextRenderer.MeasureText(cbx.GetItemText(item), cbx.Font).Width + SystemInformation.VerticalScrollBarWidth)
        Next
        cbx.DropDownWidth = ancho
    End Sub

    ''' <summary>Whether the keys pressed are the ones named, e.g. "a", "Control+G" or "Ctrl+Shift+F5".</summary>
    Public Function PresionoTeclas(e As KeyEventArgs, teclas As String) As Boolean
        Dim esperadas = Keys.None
        For Each parte In teclas.Split("+"c).Select(Function(p) p.Trim)
            esperadas = esperadas Or If(parte.Equals("ctrl", StringComparison.OrdinalIgnoreCase), Keys.Control, CType([Enum].Parse(GetType(Keys), parte, True), Keys))
        Next
        Return e.KeyData = esperadas
    End Function

    ''' <summary>The value padded on the left with the fill character up to the length ("42", 8, "0" gives "00000042").</summary>
    Public Function CerosAIzq(valor As Object, largo As Integer, relleno As Object, flag As Boolean) As String
        Return CStr(valor).PadLeft(largo, CStr(relleno)(0))
    End Function
End Module
