''' <summary>
''' A named role whose screens load on first read by filtering the formulario_rol list to its id,
''' then stay cached on the instance.
''' </summary>
Public Class rol
    Inherits dbENTIDAD(Of rol)
    Public Property nombre As String = ""

    Private _lst_FormularioRol As List(Of formulario_rol)
    Public ReadOnly Property lst_FormularioRol As List(Of formulario_rol)
        Get
            If _lst_FormularioRol Is Nothing Then _lst_FormularioRol = formulario_rol.FillList(ClsVariablesSesion.Instancia.getConn).FindAll(Function(f) f.rol_id = id)
            Return _lst_FormularioRol
        End Get
    End Property
End Class
