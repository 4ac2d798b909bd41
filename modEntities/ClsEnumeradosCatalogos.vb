''' <summary>The lists of the communication catalogs (categories, their roles, reasons).</summary>
Partial Public Class ClsEnumerados
    Private Shared ReadOnly Pertenece As String() = {"CLIENTE", "PROVEEDOR", "SUCURSAL"}

    Private _lstComunicacionCategoriaRol As List(Of comunicacion_cat_rol)
    Public Property lstComunicacionCategoriaRol As List(Of comunicacion_cat_rol)
        Get
            If _lstComunicacionCategoriaRol Is Nothing Then _lstComunicacionCategoriaRol = comunicacion_cat_rol.FillList(ClsVariablesSesion.Instancia.getConn)
            Return _lstComunicacionCategoriaRol
        End Get
        Set(value As List(Of comunicacion_cat_rol))
            _lstComunicacionCategoriaRol = value
        End Set
    End Property

    ''' <summary>The areas a communication category belongs to; a new list on each read.</summary>
    Public ReadOnly Property lst_Comunicacion_Pertenece As List(Of String)
        Get
            Return Pertenece.ToList
        End Get
    End Property

    ''' <summary>The areas a reason belongs to; a new list on each read (callers insert into it).</summary>
    Public ReadOnly Property lstMotivoPertenece As List(Of String)
        Get
            Return lst_Comunicacion_Pertenece
        End Get
    End Property

    ''' <summary>The maximum length of a text column.</summary>
    Public Function getLengthColumn(tabla As String, columna As String) As Integer
        Return dbTABLAS.get_lstColumnas(tabla).Find(Function(c) c.COLUMN_NAME.Equals(columna, StringComparison.OrdinalIgnoreCase)).CHARACTER_MAXIMUM_LENGTH
    End Function
End Class
