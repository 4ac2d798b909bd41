Public Class proveedor
    Inherits dbENTIDAD(Of proveedor)
    Public Property razon_social As String = ""
    ''' <summary>Nombre de fantasía.</summary>
    Public Property fnombre As String = ""

    Public Shared Function FillById(id As Integer) As proveedor
        Return FillListBy("id", id, ClsVariablesSesion.Instancia.getConn).FirstOrDefault
    End Function
End Class
