Public Class cliente
    Inherits dbENTIDAD(Of cliente)
    Public Property apellido As String = ""
    Public Property nombre As String = ""
    Public Property nro_documento As String = ""
    Public Property fecha_nacimiento As Date
    Public Property fecha_casamiento As Date
    Public Property profesion_id As Integer
    ''' <summary>The next greeting date, worked out by the task screens; not stored.</summary>
    Public Property fecha_salutacion As Date

    Public ReadOnly Property ApeyNom As String
        Get
            Return (apellido & " " & nombre).Trim
        End Get
    End Property

    Public Shared Function FillById(id As Integer) As cliente
        Return FillListBy("id", id, ClsVariablesSesion.Instancia.getConn).FirstOrDefault
    End Function
End Class
