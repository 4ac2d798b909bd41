''' <summary>Small helpers the screens share.</summary>
Public Module FuncUtiles
    ''' <summary>The value padded on the left with the fill character up to the length ("42", 8, "0" gives "00000042").</summary>
    Public Function CerosAIzq(valor As Object, largo As Integer, relleno As Object, flag As Boolean) As String
        Return CStr(valor).PadLeft(largo, CStr(relleno)(0))
    End Function
End Module
