Public Class usuario
    Inherits dbENTIDAD(Of usuario)
    Public Property usuario As String = ""
    Public Property entidad_id As Integer
End Class
