Partial Public Class ClsEnumerados
    Private _lst_Sucursal As List(Of sucursal)
    Public Property lst_Sucursal As List(Of sucursal)
        Get
            If _lst_Sucursal Is Nothing Then _lst_Sucursal = sucursal.FillList(ClsVariablesSesion.Instancia.getConn)
            Return _lst_Sucursal
        End Get
        Set(value As List(Of sucursal))
            _lst_Sucursal = value
        End Set
    End Property
End Class
