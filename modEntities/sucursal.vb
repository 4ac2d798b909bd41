Public Class sucursal
    Inherits dbENTIDAD(Of sucursal)
    Public Property nombre As String = ""
    Public Property nro As Integer
    Public Property entidad_id As Integer
End Class
