''' <summary>One line of the dialogue of a communication: who said what, when, and why (motivo).</summary>
Public Class comunicacion_linea
    Inherits dbENTIDAD(Of comunicacion_linea)
    Public Property comunicacion_id As Integer
    Public Property entidad_id As Integer
    Public Property usuario_id As Integer
    Public Property sucursal_id As Integer
    Public Property motivo_id As Integer
    Public Property observaciones As String = ""
    Public Property valoracion As String = ""
    Public Property fechahora As DateTime
    ''' <summary>The tasks born from the line (not stored).</summary>
    Public Property lst_Tarea As New List(Of tarea)

    Private _Comunicacion As comunicacion
    ''' <summary>The communication of comunicacion_id; a new one when the line has none.</summary>
    Public Property Comunicacion As comunicacion
        Get
            If _Comunicacion Is Nothing Then _Comunicacion = If(comunicacion.FillById(comunicacion_id, ClsVariablesSesion.Instancia.getConn), New comunicacion)
            Return _Comunicacion
        End Get
        Set(value As comunicacion)
            _Comunicacion = value
        End Set
    End Property

    Public ReadOnly Property Entidad As entidad
        Get
            Return If(entidad.FillById(entidad_id, ClsVariablesSesion.Instancia.getConn), New entidad)
        End Get
    End Property

    ' Task lists: the lines of a communication, and the names a grid of them shows.
    Public Shared Function FillListByComunicacion(comunicacion_id As Integer, conn As MySql.Data.MySqlClient.MySqlConnection) As List(Of comunicacion_linea)
        Return FillListBySql("SELECT * FROM comunicacion_linea WHERE comunicacion_id = @p0 ORDER BY fechahora, id", conn, comunicacion_id)
    End Function

    Public ReadOnly Property vUsuario As String
        Get
            Return ClsEnumerados.Instancia.NombreUsuario(usuario_id)
        End Get
    End Property

    Public ReadOnly Property vMotivo As String
        Get
            Return If(ClsEnumerados.Instancia.Motivos.Find(Function(m) m.id = motivo_id)?.descripcion, "")
        End Get
    End Property
End Class
