''' <summary>A setting of the program, kept by name in the table parametro.</summary>
Public Class parametro
    Inherits dbENTIDAD(Of parametro)
    Public Property nombre As String = ""
    Public Property valor As String = ""
    Public Property descripcion As String = ""
    Public Property acceso As Integer

    ''' <summary>The parameter's value; a missing parameter is added first with the default, the description and the access level.</summary>
    Public Shared Function GetValor(nombre As String, valorDefecto As String, descripcion As String, Optional acceso As ClsEnumerados.Acceso = ClsEnumerados.Acceso.Usuario, Optional x As String = "") As String
        Dim conn = ClsVariablesSesion.Instancia.getConn
        Dim p = FillListBy("nombre", nombre, conn).FirstOrDefault
        If p Is Nothing Then
            p = New parametro With {.nombre = nombre, .valor = valorDefecto, .descripcion = descripcion, .acceso = acceso}
            p.Insert(conn, Nothing)
        End If
        Return p.valor
    End Function
End Class
