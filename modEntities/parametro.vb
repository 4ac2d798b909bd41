''' <summary>A program parameter: a value by name, with its description and the access level that may change it.</summary>
Public Class parametro
    Inherits dbENTIDAD(Of parametro)
    Public Property nombre As String = ""
    Public Property valor As String = ""
    Public Property descripcion As String = ""
    Public Property acceso As Integer
    Public Property grupo As String = ""

    ''' <summary>The value of the parameter; a parameter not there yet is added with the default, description, access and group given.</summary>
    Public Shared Function GetValor(nombre As String, valorDefecto As String, descripcion As String,
                                    Optional acceso As ClsEnumerados.Acceso = ClsEnumerados.Acceso.Usuario, Optional grupo As String = "") As String
        Dim conn = ClsVariablesSesion.Instancia.getConn
        Dim p = FillListBy("nombre", nombre, conn).FirstOrDefault
        If p Is Nothing Then
            p = New parametro With {.nombre = nombre, .valor = valorDefecto, .descripcion = descripcion, .acceso = acceso, .grupo = grupo}
            p.Insert(conn, Nothing)
        End If
        Return p.valor
    End Function
End Class
