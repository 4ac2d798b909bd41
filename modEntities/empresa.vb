''' <summary>The company: the program serves one, and every branch of the database is its.</summary>
Public Class empresa
    Public ReadOnly Property Sucursales As IEnumerable(Of sucursal)
        Get
            Return ClsEnumerados.Instancia.lst_Sucursal
        End Get
    End Property
End Class
