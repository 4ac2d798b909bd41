Imports MySql.Data.MySqlClient

''' <summary>A change made to a row of a table (tabla, registro_id), by whom and when.</summary>
Public Class log
    Inherits dbENTIDAD(Of log)
    Public Property tabla As String = ""
    Public Property registro_id As Integer
    Public Property usuario_id As Integer
    Public Property fecha_hora As DateTime
    Public Property descripcion As String = ""

    ''' <summary>The changes of the pre-invoices; each keeps its pre-invoice's id as the extra value "id".</summary>
    Public Shared Function FillListByPrefactura(conn As MySqlConnection, prefacturaIds As List(Of Integer)) As List(Of log)
        If prefacturaIds.Count = 0 Then Return New List(Of log)
        Dim valores As New List(Of Object) From {"prefactura"}
        valores.AddRange(prefacturaIds.Cast(Of Object))
        Dim lst = FillListBySql("SELECT * FROM log WHERE tabla = @p0 AND registro_id IN (" & String.Join(",", prefacturaIds.Select(Function(x, i) "@p" & (i + 1))) & ") ORDER BY fecha_hora",
                                conn, valores.ToArray)
        lst.ForEach(Sub(l) l.setAdicional("id", l.registro_id))
        Return lst
    End Function
End Class
