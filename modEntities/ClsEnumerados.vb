''' <summary>Lists the screens read again and again, loaded once; a list set to Nothing loads anew.</summary>
Public Class ClsEnumerados
    ''' <summary>
    ''' The one shared instance callers use; each lazy list is loaded on its first read over
    ''' ClsVariablesSesion.Instancia.getConn, so the connection string must be set by then, and a
    ''' list stays as loaded until it is set to Nothing.
    ''' </summary>
    Public Shared ReadOnly Property Instancia As New ClsEnumerados

    Public Enum Acceso
        Usuario
        Administrador
    End Enum

    Private _lst_ComunicacionCat As List(Of comunicacion_cat)
    Public Property lst_ComunicacionCat As List(Of comunicacion_cat)
        Get
            ' Nothing means not loaded, and the load brings the full table, active and deactivated
            ' rows alike; an empty result is a list, not Nothing, so it is not loaded again.
            If _lst_ComunicacionCat Is Nothing Then _lst_ComunicacionCat = comunicacion_cat.FillList(ClsVariablesSesion.Instancia.getConn)
            Return _lst_ComunicacionCat
        End Get
        Set(value As List(Of comunicacion_cat))
            _lst_ComunicacionCat = value
        End Set
    End Property

    Private _lst_ComunicacionCatActivas As List(Of comunicacion_cat)
    Public Property lst_ComunicacionCatActivas As List(Of comunicacion_cat)
        Get
            ' Built from lst_ComunicacionCat, not from the database, keeping the rows whose
            ' vDadaDeBaja is False; it is cached on its own, so it stays stale if only the full
            ' list is reset.
            If _lst_ComunicacionCatActivas Is Nothing Then _lst_ComunicacionCatActivas = lst_ComunicacionCat.FindAll(Function(c) Not c.vDadaDeBaja)
            Return _lst_ComunicacionCatActivas
        End Get
        Set(value As List(Of comunicacion_cat))
            _lst_ComunicacionCatActivas = value
        End Set
    End Property

    ''' <summary>Reloads the communication categories after one is written.</summary>
    Public Sub lstComunicacionCat_Refresh()
        ' Both are cleared because clearing only the full list would leave the active list built
        ' from the old rows; the next reads reload the table and filter again.
        lst_ComunicacionCat = Nothing
        lst_ComunicacionCatActivas = Nothing
    End Sub

    Private _lst_ComunicacionEstado As List(Of comunicacion_estado)
    Public Property lst_ComunicacionEstado As List(Of comunicacion_estado)
        Get
            If _lst_ComunicacionEstado Is Nothing Then _lst_ComunicacionEstado = comunicacion_estado.FillList(ClsVariablesSesion.Instancia.getConn)
            Return _lst_ComunicacionEstado
        End Get
        Set(value As List(Of comunicacion_estado))
            _lst_ComunicacionEstado = value
        End Set
    End Property

    Private _Roles As List(Of rol)
    Public Property Roles As List(Of rol)
        Get
            ' Roles also serves comunicacion_cat_rol.Rol, which looks roles up here by id.
            If _Roles Is Nothing Then _Roles = rol.FillList(ClsVariablesSesion.Instancia.getConn)
            Return _Roles
        End Get
        Set(value As List(Of rol))
            _Roles = value
        End Set
    End Property

    Private _Usuario_Roles As List(Of usuario_rol)
    Public Property Usuario_Roles As List(Of usuario_rol)
        Get
            If _Usuario_Roles Is Nothing Then _Usuario_Roles = usuario_rol.FillList(ClsVariablesSesion.Instancia.getConn)
            Return _Usuario_Roles
        End Get
        Set(value As List(Of usuario_rol))
            _Usuario_Roles = value
        End Set
    End Property

    Private _lst_Usuario As List(Of usuario)
    Public Property lst_Usuario As List(Of usuario)
        Get
            ' Also feeds NombreUsuario and DlgUsuarios, so a user added elsewhere shows there only
            ' after this is set to Nothing.
            If _lst_Usuario Is Nothing Then _lst_Usuario = usuario.FillList(ClsVariablesSesion.Instancia.getConn)
            Return _lst_Usuario
        End Get
        Set(value As List(Of usuario))
            _lst_Usuario = value
        End Set
    End Property

    ''' <summary>The question types Form2 draws: a text box, a 0–10 rating, SI/NO/NO SABE.</summary>
    Public ReadOnly Property lstTipoPregunta As List(Of tipo_pregunta) = New List(Of tipo_pregunta) From {
        New tipo_pregunta With {.id = 1, .tipo = "COMENTARIO"},
        New tipo_pregunta With {.id = 2, .tipo = "VALORACION"},
        New tipo_pregunta With {.id = 3, .tipo = "SI/NO"}}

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

    ''' <summary>
    ''' Fixed values, not read from the database; the same list comes back on every read, so a
    ''' caller that changes it changes it for all.
    ''' </summary>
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
            ' Filtered on load, so deactivated reasons never enter the cache; vMotivo of a line
            ' whose reason was deactivated then finds nothing and shows "".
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
        ' Searches the cached users, so there is no query after the first load; for an id with no
        ' user, such as 0, Find gives Nothing, ?. carries it, and If turns it into "".
        Return If(lst_Usuario.Find(Function(u) u.id = id)?.usuario, "")
    End Function

    ''' <summary>
    ''' Shared and never handed out as is: both properties below return copies.
    ''' </summary>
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
            ' ToList copies the array, so a caller that inserts "" at the front changes only its
            ' own list.
            Return Pertenece.ToList
        End Get
    End Property

    ''' <summary>The areas a reason belongs to; a new list on each read (callers insert into it).</summary>
    Public ReadOnly Property lstMotivoPertenece As List(Of String)
        Get
            ' Reads the property above, so it too is a fresh copy each time, holding the same
            ' three areas.
            Return lst_Comunicacion_Pertenece
        End Get
    End Property

    ''' <summary>The maximum length of a text column.</summary>
    Public Function getLengthColumn(tabla As String, columna As String) As Integer
        ' Matches the column name ignoring case, so "Observaciones" finds observaciones; the
        ' length comes from the column list that dbTABLAS.get_lstColumnas gives for the table.
        Return dbTABLAS.get_lstColumnas(tabla).Find(Function(c) c.COLUMN_NAME.Equals(columna, StringComparison.OrdinalIgnoreCase)).CHARACTER_MAXIMUM_LENGTH
    End Function
End Class
