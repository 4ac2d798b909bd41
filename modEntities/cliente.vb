Public Class cliente
    Inherits dbENTIDAD(Of cliente)
    Public Property apellido As String = ""
    Public Property nombre As String = ""
    Public Property nro_documento As String = ""
    Public Property fecha_nacimiento As Date
    Public Property fecha_casamiento As Date
    Public Property profesion_id As Integer
    ''' <summary>The next greeting date, worked out by the task screens; not stored.</summary>
    Public Property fecha_salutacion As Date

    Public ReadOnly Property ApeyNom As String
        Get
            Return (apellido & " " & nombre).Trim
        End Get
    End Property

    ' Tasks: the client's profession (an empty one when there is none).
    Private _Profesion As profesion
    Public ReadOnly Property Profesion As profesion
        Get
            If _Profesion Is Nothing Then _Profesion = If(profesion.FillById(profesion_id, ClsVariablesSesion.Instancia.getConn), New profesion)
            Return _Profesion
        End Get
    End Property
End Class
