''' <summary>
''' An entity with surname, name and phones. ApeyNom joins surname and name with a space and trims,
''' so a missing part leaves no stray space. FillListByApeyNom matches the text anywhere inside
''' "apellido nombre" with LIKE, ordered by surname, then name.
''' </summary>
Public Class entidad
    Inherits dbENTIDAD(Of entidad)
    Public Property apellido As String = ""
    Public Property nombre As String = ""
    Public Property telefonos As String = ""

    ''' <summary>Apellido y nombre.</summary>
    Public ReadOnly Property ApeyNom As String
        Get
            Return (apellido & " " & nombre).Trim
        End Get
    End Property

    Public ReadOnly Property v_telefonos As String
        Get
            Return telefonos
        End Get
    End Property

    ''' <summary>The entities whose surname and name hold the text.</summary>
    Public Shared Function FillListByApeyNom(texto As String, conn As MySql.Data.MySqlClient.MySqlConnection) As List(Of entidad)
        Return FillListBySql("SELECT * FROM entidad WHERE CONCAT(apellido, ' ', nombre) LIKE @p0 ORDER BY apellido, nombre", conn, "%" & texto & "%")
    End Function
End Class
