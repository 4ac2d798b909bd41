Imports modEntities

''' <summary>
''' The program's start: modComunicacion.exe FormName [entidad_id]. The session comes from the
''' settings; the named screen gets it when its constructor takes one.
''' </summary>
Public Module Inicio
    Public Sub Main(args As String())
        IniciarSesion()
        Application.EnableVisualStyles()
        Application.Run(CrearFormulario(args))
    End Sub

    Public Sub IniciarSesion()
        With ClsVariablesSesion.Instancia
            .CadenaConexion = My.Settings.Conexion
            .Usuario = usuario.FillList(.getConn).Find(Function(u) u.id = My.Settings.UsuarioId)
            .Sucursal = sucursal.FillList(.getConn).Find(Function(s) s.id = My.Settings.SucursalId)
        End With
    End Sub

    Public Function CrearFormulario(args As String()) As Form
        Dim tipo = GetType(Inicio).Assembly.GetType("modComunicacion." & args(0), True, True)
        If args.Length > 1 Then Return Activator.CreateInstance(tipo, ClsVariablesSesion.Instancia, entidad.FillById(CInt(args(1)), ClsVariablesSesion.Instancia.getConn))
        If tipo.GetConstructor({GetType(ClsVariablesSesion)}) IsNot Nothing Then
            Return Activator.CreateInstance(tipo, ClsVariablesSesion.Instancia)
        End If
        ' A constructor with no parameters, or only optional ones (FrmTarea(Optional grabar)).
        Dim ctor = tipo.GetConstructors().First(Function(c) c.GetParameters().All(Function(p) p.IsOptional))
        Return ctor.Invoke(ctor.GetParameters().Select(Function(p) Type.Missing).ToArray)
    End Function
End Module
