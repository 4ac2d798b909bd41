Imports MySql.Data.MySqlClient

''' <summary>The session: the connection and its open transaction, the user and the branch.</summary>
Public Class ClsVariablesSesion
    ''' <summary>
    ''' Shared and settable; a new instance starts with no connection or transaction of its own.
    ''' </summary>
    Public Shared Property Instancia As New ClsVariablesSesion
    Public Property CadenaConexion As String
    Public Property Usuario As usuario
    Public Property Sucursal As sucursal
    Private _conn As MySqlConnection
    Private _trn As MySqlTransaction

    ''' <summary>The open connection.</summary>
    Public ReadOnly Property getConn As MySqlConnection
        Get
            ' Built once from CadenaConexion on the first read, so a later change to
            ' CadenaConexion does not reach this connection; it is reopened whenever its state is
            ' not Open.
            If _conn Is Nothing Then _conn = New MySqlConnection(CadenaConexion)
            If _conn.State <> ConnectionState.Open Then _conn.Open()
            Return _conn
        End Get
    End Property

    ''' <summary>The transaction that IniciarTrn opened last.</summary>
    Public ReadOnly Property getTrn As MySqlTransaction
        Get
            Return _trn
        End Get
    End Property

    Public Sub IniciarTrn()
        ' Each call overwrites _trn, and getTrn stays Nothing until the first call.
        _trn = getConn.BeginTransaction()
    End Sub

    Public ReadOnly Property FechaHora As DateTime
        Get
            Return DateTime.Now
        End Get
    End Property

    Public ReadOnly Property FechaHoy As Date
        Get
            ' Midnight of today, local time.
            Return Date.Today
        End Get
    End Property
End Class
