Imports System.Reflection
Imports modEntities

' One connection serves the whole session, so the tests run one at a time.
<Assembly: Xunit.CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>What the tests share: the program's own session, and answers to its modal windows.</summary>
Public Module Ayuda
    Public ReadOnly Property Sesion As ClsVariablesSesion
        Get
            Return ClsVariablesSesion.Instancia
        End Get
    End Property

    ''' <summary>Starts the session as the program does (the settings' defaults: the db script's MariaDB).</summary>
    Public Sub Iniciar()
        Respuestas.Clear()
        If ClsVariablesSesion.Instancia.Usuario Is Nothing Then modComunicacion.Inicio.IniciarSesion()
    End Sub

    ''' <summary>The answers still to give; those for one type of window go in the order they were asked for.</summary>
    Private ReadOnly Respuestas As New List(Of (tipo As String, resultado As DialogResult, accion As Action(Of Form)))

    ''' <summary>Answers the next modal window of the given type (a message box by default) with a result, after running accion on it.</summary>
    Public Sub Responder(resultado As DialogResult, Optional tipo As String = "MessageBoxForm", Optional accion As Action(Of Form) = Nothing)
        Respuestas.Add((tipo, resultado, accion))
        Dim t As New Timer With {.Interval = 50}
        AddHandler t.Tick, Sub()
                               If Respuestas.Count = 0 Then
                                   t.Stop()
                                   Return
                               End If
                               For Each f As Form In Application.OpenForms
                                   If Not f.Visible OrElse f.DialogResult <> DialogResult.None Then Continue For
                                   Dim i = Respuestas.FindIndex(Function(x) x.tipo = f.GetType.Name)
                                   If i < 0 Then Continue For
                                   Dim r = Respuestas(i)
                                   Respuestas.RemoveAt(i)
                                   r.accion?.Invoke(f)
                                   f.DialogResult = r.resultado
                                   f.Close()
                                   Exit For
                               Next
                           End Sub
        t.Start()
    End Sub

    ''' <summary>A private member of a form or class (its Cls, a Private WithEvents control, …).</summary>
    Public Function Privado(obj As Object, nombre As String) As Object
        Dim f = BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.Instance
        Dim p = obj.GetType.GetProperty(nombre, f)
        Return If(p IsNot Nothing, p.GetValue(obj), obj.GetType.GetField(nombre, f).GetValue(obj))
    End Function

    ''' <summary>Raises a control's event as the user's input would (OnKeyDown, OnKeyPress, OnCellContentClick…).</summary>
    Public Sub Disparar(ctrl As Control, metodo As String, args As EventArgs)
        ctrl.GetType.GetMethod(metodo, BindingFlags.NonPublic Or BindingFlags.Instance, Nothing, {args.GetType}, Nothing).Invoke(ctrl, {args})
    End Sub

    ''' <summary>A name no run has used yet.</summary>
    Public Function Unico(prefijo As String) As String
        Return prefijo & " " & Guid.NewGuid.ToString("N").Substring(0, 8).ToUpper
    End Function
End Module
