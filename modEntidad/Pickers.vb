Imports modEntities

''' <summary>Picks a client; Tag holds the cliente.</summary>
Public Class DlgCliente
    Inherits DlgBusqueda
    Public Sub New()
        Iniciar("Clientes", cliente.FillList(ClsVariablesSesion.Instancia.getConn), Function(c) c.ApeyNom & " " & c.nro_documento, False, "ApeyNom", "nro_documento")
    End Sub
End Class

''' <summary>Picks a supplier; Tag holds the proveedor.</summary>
Public Class DlgProveedor
    Inherits DlgBusqueda
    Public Sub New()
        Iniciar("Proveedores", proveedor.FillList(ClsVariablesSesion.Instancia.getConn), Function(p) p.razon_social & " " & p.fnombre, False, "razon_social", "fnombre")
    End Sub
End Class

''' <summary>Picks one of the given branches; Tag holds the sucursal.</summary>
Public Class DlgSucursal
    Inherits DlgBusqueda
    Public Sub New(flag As Boolean, sucursales As List(Of sucursal))
        Iniciar("Sucursales", sucursales, Function(s) s.nro & " " & s.nombre, False, "nro", "nombre")
    End Sub
End Class

''' <summary>Picks a user; Tag holds the usuario.</summary>
Public Class DlgUsuarios
    Inherits DlgBusqueda
    Public Sub New(sesion As ClsVariablesSesion)
        Iniciar("Usuarios", ClsEnumerados.Instancia.lst_Usuario, Function(u) u.usuario, False, "usuario")
    End Sub
End Class

''' <summary>Searches the vouchers of the given types; Tag holds the chosen ones (a List(Of ComprobanteAux)).</summary>
Public Class DlgComprobante
    Inherits DlgBusqueda
    Public Sub New(flag1 As Boolean, flag2 As Boolean, tipos As List(Of ComprobanteAux.TipoComprobante))
        Iniciar("Comprobantes", ComprobanteAux.Buscar(tipos), Function(c) c.vComprobante, True, "tipo", "nro_comprobante", "detalle")
    End Sub
End Class
