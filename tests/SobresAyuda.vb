Imports System.Reflection
Imports modEntities

''' <summary>What the envelope tests share: their data and answers to the program's dialogs.</summary>
Public Module SobresAyuda
    ''' <summary>Runs accion on the next visible window of the given type, then closes it with the result.</summary>
    Public Sub Elegir(tipo As String, accion As Action(Of Form), Optional resultado As DialogResult = DialogResult.OK)
        Responder(resultado, tipo, accion)
    End Sub

    ''' <summary>Answers the next picker with the row found by the text.</summary>
    Public Sub Buscar(tipo As String, texto As String)
        Elegir(tipo, Sub(f) CType(f, modEntidad.DlgBusqueda).tbxBuscar.Text = texto)
    End Sub

    ''' <summary>Answers the next message box with OK and keeps its text in the list.</summary>
    Public Sub Leer(mensajes As List(Of String))
        Elegir("MessageBoxForm", Sub(f) mensajes.Add(CStr(f.GetType.GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f))))
    End Sub

    Public Function NuevaSucursal() As sucursal
        Dim s As New sucursal With {.nombre = Unico("SUCURSAL"), .nro = 9}
        s.Insert(ClsVariablesSesion.Instancia.getConn, Nothing)
        ClsEnumerados.Instancia.lst_Sucursal = Nothing
        Return s
    End Function

    Public Function NuevoComprobante(tipo As String) As String
        Dim nro = CStr(New Random().Next(1, 99999999)).PadLeft(8, "0"c)
        Dim detalle = Unico("COMPROBANTE")
        dbTABLAS.Comando("INSERT INTO comprobante (tipo, nro_comprobante, detalle) VALUES (@p0, @p1, @p2)",
                         ClsVariablesSesion.Instancia.getConn, Nothing, tipo, "0001-" & nro, detalle).ExecuteNonQuery()
        Return detalle
    End Function

    Public Function Movimientos(linea As mesa_entrada_linea) As List(Of mesa_entrada_seguimiento)
        linea.lst_MesaEntradaSeguimiento = Nothing
        Return linea.lst_MesaEntradaSeguimiento.OrderBy(Function(m) m.fechahora).ThenBy(Function(m) m.id).ToList
    End Function
End Module
