''' <summary>A permission that a user holds, up to a level.</summary>
Public Class usuario_autorizado
    Inherits dbENTIDAD(Of usuario_autorizado)
    Public Property usuario_id As Integer
    Public Property permiso As String = ""
    Public Property nivel As Integer

    ''' <summary>Whether the session user holds the permission at that level (0: any); a permission not yet known is recorded with its description.</summary>
    Public Shared Function EstaAutorizado(permiso As String, descripcion As String, nivel As Integer) As Boolean
        Dim conn = ClsVariablesSesion.Instancia.getConn
        dbTABLAS.Comando("INSERT INTO permiso (nombre, descripcion) SELECT @p0, @p1 FROM DUAL WHERE NOT EXISTS (SELECT 1 FROM permiso WHERE nombre = @p0)",
                         conn, Nothing, permiso, descripcion).ExecuteNonQuery()
        Return Autoriza(ClsVariablesSesion.Instancia.Usuario.id, permiso, nivel)
    End Function

    ''' <summary>Whether the user holds the permission at that level (0: any).</summary>
    Public Shared Function Autoriza(usuario_id As Integer, permiso As String, nivel As Integer) As Boolean
        Return FillListBySql("SELECT * FROM usuario_autorizado WHERE usuario_id = @p0 AND permiso = @p1 AND nivel >= @p2",
                             ClsVariablesSesion.Instancia.getConn, usuario_id, permiso, nivel).Count > 0
    End Function
End Class
