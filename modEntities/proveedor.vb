''' <summary>
''' A supplier; the envelope and movement texts show razon_social for it.
''' </summary>
Public Class proveedor
    Inherits dbENTIDAD(Of proveedor)
    Public Property razon_social As String = ""
    ''' <summary>Nombre de fantasía.</summary>
    Public Property fnombre As String = ""
End Class
