''' <summary>Small helpers the screens share.</summary>
Public Module FuncUtiles
End Module
