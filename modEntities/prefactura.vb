Imports MySql.Data.MySqlClient

''' <summary>A pre-invoice born from a dialogue line.</summary>
Public Class prefactura
    Inherits dbENTIDAD(Of prefactura)
    Public Property comunicacion_linea_id As Integer
    ''' <summary>The log of its changes (not stored).</summary>
    Public Property vLstModificacionesLog As New List(Of log)

    Public Shared Function FillListByComunicacionLineaIds(ids As List(Of Integer), conn As MySqlConnection) As List(Of prefactura)
        If ids.Count = 0 Then Return New List(Of prefactura)
        Return FillListBySql("SELECT * FROM prefactura WHERE comunicacion_linea_id IN (" & String.Join(",", ids.Select(Function(x, i) "@p" & i)) & ")",
                             conn, ids.Cast(Of Object).ToArray)
    End Function
End Class
