Imports MySql.Data.MySqlClient

''' <summary>Facts of the database's tables, read from information_schema.</summary>
Public Class dbTABLAS
    ''' <summary>
    ''' Column lists cached by table name for the life of the process, with keys that ignore case,
    ''' so "Cliente" and "cliente" share one entry.
    ''' </summary>
    Private Shared _columnas As New Dictionary(Of String, List(Of dbCOLUMNS))(StringComparer.OrdinalIgnoreCase)

    Public Shared Function get_lstColumnas(tabla As String) As List(Of dbCOLUMNS)
        ' Only the first request for a table queries information_schema; later calls return the
        ' same list instance, so a caller that changes it changes it for every later caller.
        If Not _columnas.ContainsKey(tabla) Then
            Dim lst As New List(Of dbCOLUMNS)
            ' The table name is bound as @p0, not concatenated; rows come from the current
            ' DATABASE() schema in column order.
            Using cmd = Comando("SELECT COLUMN_NAME, DATA_TYPE, CHARACTER_MAXIMUM_LENGTH FROM information_schema.COLUMNS " &
                                "WHERE TABLE_SCHEMA = DATABASE() AND TABLE_NAME = @p0 ORDER BY ORDINAL_POSITION",
                                ClsVariablesSesion.Instancia.getConn, Nothing, tabla), rd = cmd.ExecuteReader()
                While rd.Read()
                    ' CHARACTER_MAXIMUM_LENGTH is NULL for non-text types such as int or date, and
                    ' those are stored as 0.
                    lst.Add(New dbCOLUMNS With {.COLUMN_NAME = rd.GetString(0), .DATA_TYPE = rd.GetString(1),
                            .CHARACTER_MAXIMUM_LENGTH = If(rd.IsDBNull(2), 0, Convert.ToInt32(rd.GetValue(2)))})
                End While
            End Using
            ' A name with no columns, such as a table that does not exist, is cached as an empty
            ' list and is not queried again.
            _columnas(tabla) = lst
        End If
        Return _columnas(tabla)
    End Function

    ''' <summary>A command whose values fill @p0, @p1, …; with no transaction it joins the session's open one.</summary>
    Public Shared Function Comando(sql As String, conn As MySqlConnection, trn As MySqlTransaction, ParamArray valores() As Object) As MySqlCommand
        Dim sesionTrn = ClsVariablesSesion.Instancia.getTrn
        ' An explicit trn always wins, and the session transaction is used only when it sits on
        ' this same connection object, so a command on another connection runs outside it.
        If trn Is Nothing AndAlso sesionTrn IsNot Nothing AndAlso sesionTrn.Connection Is conn Then trn = sesionTrn
        Dim cmd As New MySqlCommand(sql, conn, trn)
        For i = 0 To valores.Length - 1
            ' Names follow position: valores(0) is @p0 and valores(2) is @p2, so SQL that uses @p2
            ' twice passes that value once.
            cmd.Parameters.AddWithValue("@p" & i, valores(i))
        Next
        Return cmd
    End Function
End Class
