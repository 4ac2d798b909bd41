Imports MySql.Data.MySqlClient

''' <summary>A task: what to do, for whom, by when, and who answers for it.</summary>
Public Class tarea
    Inherits dbENTIDAD(Of tarea)
    Public Property descripcion As String = ""
    Public Property estado As String = "INICIADA"
    Public Property prioridad As Integer
    Public Property fecha_hora As DateTime
    Public Property fecha_hora_tarea As DateTime
    Public Property fecha_hora_fin As DateTime
    Public Property telefono_contacto As String = ""
    Public Property observaciones As String = ""
    Public Property entidad_id As Integer
    Public Property usuario_id_responsable As Integer
    Public Property usuario_id_registro As Integer
    Public Property tarea_categoria_id As Integer
    Public Property comunicacion_linea_id As Integer

    Public Property Usuario_responsable As usuario
    ''' <summary>The finalizations chosen for the task; Update saves the new ones.</summary>
    Public Property lst_TareaTareaFinalizacion As New List(Of tarea_tarea_finalizacion)

    Private _Entidad As entidad
    ''' <summary>The contact of the task; never Nothing (an empty entity when there is none).</summary>
    Public Property Entidad As entidad
        Get
            If _Entidad Is Nothing Then _Entidad = If(entidad.FillById(entidad_id, ClsVariablesSesion.Instancia.getConn), New entidad)
            Return _Entidad
        End Get
        Set(value As entidad)
            _Entidad = value
        End Set
    End Property

    Private _Comunicacion_linea As comunicacion_linea
    ''' <summary>The dialogue line the task came from; a new line when it has none.</summary>
    Public Property Comunicacion_linea As comunicacion_linea
        Get
            If _Comunicacion_linea Is Nothing Then _Comunicacion_linea = If(comunicacion_linea.FillById(comunicacion_linea_id, ClsVariablesSesion.Instancia.getConn), New comunicacion_linea)
            Return _Comunicacion_linea
        End Get
        Set(value As comunicacion_linea)
            _Comunicacion_linea = value
        End Set
    End Property

    ''' <summary>The category of tarea_categoria_id (an empty one when there is none).</summary>
    Public ReadOnly Property Tarea_categoria As tarea_categoria
        Get
            Return If(ClsEnumerados.Instancia.lst_TareaCategoria.Find(Function(c) c.id = tarea_categoria_id), New tarea_categoria)
        End Get
    End Property

    ''' <summary>Updates the row and inserts the finalizations added to it.</summary>
    Public Shadows Sub Update(conn As MySqlConnection, trn As MySqlTransaction)
        MyBase.Update(conn, trn)
        For Each ttf In lst_TareaTareaFinalizacion.FindAll(Function(t) t.EstadoFila = "N"c)
            ttf.tarea_id = id
            ttf.Insert(conn, trn)
            ttf.EstadoFila = Nothing
        Next
    End Sub

    ''' <summary>
    ''' The tasks in a state, of a responsible user, a registering user and a category (0 = any); the dates,
    ''' when given, bound the day of fecha_hora_fin. Every caller passes True, False in p5, p6: their meaning
    ''' is not known and they leave the query as it is.
    ''' </summary>
    Public Shared Function FillListByFilter(conn As MySqlConnection, usuarioAsignado As Integer, desde As Date, hasta As Date, estado As String,
                                            p5 As Boolean, p6 As Boolean, usuarioRegistro As Integer, tarea_categoria_id As Integer) As List(Of tarea)
        Dim sql = "SELECT * FROM tarea WHERE estado = @p0 AND (@p1 = 0 OR usuario_id_responsable = @p1) AND (@p2 = 0 OR usuario_id_registro = @p2)" &
                  " AND (@p3 = 0 OR tarea_categoria_id = @p3)"
        If desde <> Nothing Then sql &= " AND fecha_hora_fin >= @p4"
        If hasta <> Nothing Then sql &= " AND fecha_hora_fin < @p5"
        Return FillListBySql(sql & " ORDER BY fecha_hora_fin", conn, estado, usuarioAsignado, usuarioRegistro, tarea_categoria_id, desde.Date, hasta.Date.AddDays(1))
    End Function

    ''' <summary>The unfinished tasks of a responsible user.</summary>
    Public Shared Function FillListByEnCursoUsuario(usuarioRespId As Integer, conn As MySqlConnection) As List(Of tarea)
        Return FillListBySql("SELECT * FROM tarea WHERE usuario_id_responsable = @p0 AND estado <> 'FINALIZADA' ORDER BY fecha_hora_fin", conn, usuarioRespId)
    End Function

    ''' <summary>The tasks of the categories in a state whose fecha_hora_fin falls between the two moments.</summary>
    Public Shared Function FillListByProcesos(categorias As List(Of tarea_categoria), estado As String, desde As DateTime, hasta As DateTime, conn As MySqlConnection) As List(Of tarea)
        If categorias.Count = 0 Then Return New List(Of tarea)
        Dim valores As New List(Of Object) From {estado, desde, hasta}
        valores.AddRange(categorias.Select(Function(c) CObj(c.id)))
        Return FillListBySql("SELECT * FROM tarea WHERE estado = @p0 AND fecha_hora_fin BETWEEN @p1 AND @p2 AND tarea_categoria_id IN (" &
                             String.Join(",", categorias.Select(Function(c, i) "@p" & (i + 3))) & ")", conn, valores.ToArray)
    End Function

    Public Property vPrefactura As prefactura

    ''' <summary>The branch where the task's dialogue line was written (an empty one when there is none).</summary>
    Public ReadOnly Property vSucursal As sucursal
        Get
            Return If(ClsEnumerados.Instancia.lst_Sucursal.Find(Function(s) s.id = Comunicacion_linea.sucursal_id), New sucursal)
        End Get
    End Property

    Public ReadOnly Property SucursalNombre As String
        Get
            Return vSucursal.nombre
        End Get
    End Property

    Public ReadOnly Property usrRegistro As String
        Get
            Return ClsEnumerados.Instancia.NombreUsuario(usuario_id_registro)
        End Get
    End Property

    Public ReadOnly Property usrResponsable As String
        Get
            Return ClsEnumerados.Instancia.NombreUsuario(usuario_id_responsable)
        End Get
    End Property
End Class
