''' <summary>A profession and the day it is celebrated.</summary>
Public Class profesion
    Inherits dbENTIDAD(Of profesion)
    Public Property descripcion As String = ""
    Public Property fecha_celebracion As Date
End Class
