Public Class motivo
    Inherits dbENTIDAD(Of motivo)
    Public Property descripcion As String = ""
    Public Property motivo_padre_id As Integer
    Public Property pertenece As String = ""
    Public Property comunicacion_cat_id As Integer
    Public Property descripcion_dialogo As String = ""
    Public Property orden As Integer
    Public Property grupo As String = ""
    Public Property baja As Date

    Public ReadOnly Property vDadaDeBaja As Boolean
        Get
            Return baja <> Nothing
        End Get
    End Property

    ''' <summary>The id of the reason with that description (under that parent and area when given); 0 when there is none.</summary>
    Public Shared Function getMotivoId(descripcion As String, motivo_padre_id As Integer, pertenece As String) As Integer
        Dim m = FillListBySql("SELECT * FROM motivo WHERE descripcion = @p0 AND (@p1 = 0 OR motivo_padre_id = @p1) AND (@p2 = '' OR pertenece = @p2)",
                              ClsVariablesSesion.Instancia.getConn, descripcion, motivo_padre_id, pertenece).FirstOrDefault
        Return If(m Is Nothing, 0, m.id)
    End Function
End Class
