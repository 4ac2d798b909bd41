''' <summary>A screen of the program, by its form name.</summary>
Public Class formulario
    Inherits dbENTIDAD(Of formulario)
    Public Property nombre_form As String = ""
End Class

''' <summary>A screen that a role holds.</summary>
Public Class formulario_rol
    Inherits dbENTIDAD(Of formulario_rol)
    Public Property formulario_id As Integer
    Public Property rol_id As Integer
    Private _Formulario As formulario

    Public ReadOnly Property Formulario As formulario
        Get
            If _Formulario Is Nothing Then _Formulario = Global.modEntities.formulario.FillList(ClsVariablesSesion.Instancia.getConn).Find(Function(f) f.id = formulario_id)
            Return _Formulario
        End Get
    End Property
End Class
