Imports MySql.Data.MySqlClient

''' <summary>
''' A user as a member of a branch (table usuario_sucursal: usuario_id, sucursal_id). It is the user itself,
''' so a branch's list serves where users are wanted, and Usuario is the same object. A combo that shows
''' "usuario" may read that property or the login name: both show the login name.
''' </summary>
Public Class usuario_sucursal
    Inherits usuario

    Public Sub New(u As usuario)
        id = u.id
        MyBase.usuario = u.usuario
        entidad_id = u.entidad_id
    End Sub

    Public Shadows ReadOnly Property Usuario As usuario
        Get
            Return Me
        End Get
    End Property

    Public Overrides Function ToString() As String
        Return MyBase.usuario
    End Function

    ''' <summary>The users of a branch.</summary>
    Public Shared Function FillListBySucursal(sucursal_id As Integer, conn As MySqlConnection) As List(Of usuario_sucursal)
        Dim ids As New List(Of Integer)
        Using cmd = dbTABLAS.Comando("SELECT usuario_id FROM usuario_sucursal WHERE sucursal_id = @p0", conn, Nothing, sucursal_id), rd = cmd.ExecuteReader()
            While rd.Read()
                ids.Add(rd.GetInt32(0))
            End While
        End Using
        Return ClsEnumerados.Instancia.lst_Usuario.Where(Function(u) ids.Contains(u.id)).Select(Function(u) New usuario_sucursal(u)).ToList
    End Function
End Class
