Public Class rol
    Inherits dbENTIDAD(Of rol)
    Public Property nombre As String = ""
End Class
