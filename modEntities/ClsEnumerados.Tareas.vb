' The lists of the task screens.
Partial Public Class ClsEnumerados
    Private _lst_TareaCategoria As List(Of tarea_categoria)
    Public Property lst_TareaCategoria As List(Of tarea_categoria)
        Get
            If _lst_TareaCategoria Is Nothing Then _lst_TareaCategoria = tarea_categoria.FillList(ClsVariablesSesion.Instancia.getConn)
            Return _lst_TareaCategoria
        End Get
        Set(value As List(Of tarea_categoria))
            _lst_TareaCategoria = value
        End Set
    End Property

    ''' <summary>The processes a task category may run ("" = none).</summary>
    Public ReadOnly Property lst_Tarea_categoria_proceso As New List(Of String) From {"", "CARTA", "LLAMADO"}

    Public ReadOnly Property lst_Estado_Tarea As New List(Of String) From {"INICIADA", "PROCESANDO", "CONFLICTO", "FINALIZADA"}

    Private _Tarea_Finalizaciones As List(Of tarea_finalizacion)
    Public Property Tarea_Finalizaciones As List(Of tarea_finalizacion)
        Get
            If _Tarea_Finalizaciones Is Nothing Then _Tarea_Finalizaciones = tarea_finalizacion.FillList(ClsVariablesSesion.Instancia.getConn)
            Return _Tarea_Finalizaciones
        End Get
        Set(value As List(Of tarea_finalizacion))
            _Tarea_Finalizaciones = value
        End Set
    End Property

    Private _Motivos As List(Of motivo)
    ''' <summary>The active reasons.</summary>
    Public Property Motivos As List(Of motivo)
        Get
            If _Motivos Is Nothing Then _Motivos = motivo.FillList(ClsVariablesSesion.Instancia.getConn).FindAll(Function(m) Not m.vDadaDeBaja)
            Return _Motivos
        End Get
        Set(value As List(Of motivo))
            _Motivos = value
        End Set
    End Property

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

    ''' <summary>The login name of a user ("" when there is none), as the task grids show it.</summary>
    Public Function NombreUsuario(id As Integer) As String
        Return If(lst_Usuario.Find(Function(u) u.id = id)?.usuario, "")
    End Function
End Class
