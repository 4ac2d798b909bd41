Imports System.Reflection
Imports modEntities

' One connection serves the whole session, so the tests run one at a time.
<Assembly: Xunit.CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>What the tests share: the program's own session, and answers to its modal windows.</summary>
Public Module Ayuda
    ''' <summary>Starts the session as the program does (the settings' defaults: the db script's MariaDB).</summary>
    Public Sub Iniciar()
        If ClsVariablesSesion.Instancia.Usuario Is Nothing Then modComunicacion.Inicio.IniciarSesion()
    End Sub

    ''' <summary>Answers the next modal window of the given type (a message box by default) with a result, after running accion on it.</summary>
    Public Sub Responder(resultado As DialogResult, Optional tipo As String = "MessageBoxForm", Optional accion As Action(Of Form) = Nothing)
        Dim t As New Timer With {.Interval = 50}
        AddHandler t.Tick, Sub()
                               For Each f As Form In Application.OpenForms
                                   If f.GetType.Name = tipo AndAlso f.Visible AndAlso f.DialogResult = DialogResult.None Then
                                       t.Stop()
                                       If accion IsNot Nothing Then accion(f)
                                       f.DialogResult = resultado
                                       f.Close()
                                       Exit For
                                   End If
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

    ''' <summary>A name no run has used yet.</summary>
    Public Function Unico(prefijo As String) As String
        Return prefijo & " " & Guid.NewGuid.ToString("N").Substring(0, 8).ToUpper
    End Function
End Module
