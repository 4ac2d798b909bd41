Public Class entidad
    Inherits dbENTIDAD(Of entidad)
    Public Property apellido As String = ""
    Public Property nombre As String = ""
    Public Property telefonos As String = ""

    ''' <summary>Apellido y nombre.</summary>
    Public ReadOnly Property ApeyNom As String
        Get
            Return (apellido & " " & nombre).Trim
        End Get
    End Property

    Public ReadOnly Property v_telefonos As String
        Get
            Return telefonos
        End Get
    End Property
End Class
