''' <summary>A profession and the day it is celebrated.</summary>
Public Class profesion
    Inherits dbENTIDAD(Of profesion)
    Public Property descripcion As String = ""
    Public Property fecha_celebracion As Date

    Public Shared Function FillById(id As Integer, conn As MySql.Data.MySqlClient.MySqlConnection) As profesion
        Return FillListBy("id", id, conn).FirstOrDefault
    End Function
End Class
