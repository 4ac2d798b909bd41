Imports System.Reflection
Imports MySql.Data.MySqlClient

''' <summary>
''' Base of every entity: one row of the table that has the class's name. The columns that match a
''' property fill it; the others are kept as extra values (getAdicional/setAdicional) and are written
''' back with the row. An empty Date is stored as NULL.
''' </summary>
Public MustInherit Class dbENTIDAD(Of T As {dbENTIDAD(Of T), New})
    Public Property id As Integer
    ''' <summary>"N" insert, "U" update, "D" delete: what Persistir* does with the row.</summary>
    Public Property EstadoFila As Char
    Private _adicional As New Dictionary(Of String, Object)(StringComparer.OrdinalIgnoreCase)

    Public Function getAdicional(clave As String) As Object
        Return If(_adicional.ContainsKey(clave), _adicional(clave), "")
    End Function

    Public Sub setAdicional(clave As String, valor As Object)
        _adicional(clave) = valor
    End Sub

    ''' <summary>True when the row's baja holds a value other than its type's empty one: the row was deactivated.</summary>
    Public ReadOnly Property vDadaDeBaja As Boolean
        Get
            Dim baja = Propiedad("baja")
            Return baja IsNot Nothing AndAlso Not Equals(baja.GetValue(Me), dbCOLUMNS.getDefaultValue(baja.PropertyType))
        End Get
    End Property

    ''' <summary>An extra value read as a flag: absent or empty is False.</summary>
    Protected Function getAdicionalBooleano(clave As String) As Boolean
        Dim valor = getAdicional(clave)
        Return Not "".Equals(valor) AndAlso CBool(valor)
    End Function

    Public ReadOnly Property esPrecargadaSistema As Boolean
        Get
            Return getAdicionalBooleano("precargada_sistema")
        End Get
    End Property

    Public Function Clone() As T
        Dim copia As T = DirectCast(MemberwiseClone(), T)
        copia._adicional = New Dictionary(Of String, Object)(_adicional, StringComparer.OrdinalIgnoreCase)
        Return copia
    End Function

    Public Shared Function FillList(conn As MySqlConnection) As List(Of T)
        Return FillListBySql("SELECT * FROM " & GetType(T).Name, conn)
    End Function

    ''' <summary>The row with that id, or Nothing.</summary>
    Public Shared Function FillById(id As Integer, conn As MySqlConnection) As T
        Return FillListBy("id", id, conn).FirstOrDefault
    End Function

    ''' <summary>The rows whose column holds the value.</summary>
    Protected Shared Function FillListBy(columna As String, valor As Object, conn As MySqlConnection) As List(Of T)
        Return FillListBySql("SELECT * FROM " & GetType(T).Name & " WHERE " & columna & " = @p0", conn, valor)
    End Function

    ''' <summary>Rows of a query, each mapped to a new T; the values fill @p0, @p1, …</summary>
    Protected Shared Function FillListBySql(sql As String, conn As MySqlConnection, ParamArray valores() As Object) As List(Of T)
        Dim lst As New List(Of T)
        Using cmd = dbTABLAS.Comando(sql, conn, Nothing, valores), rd = cmd.ExecuteReader()
            While rd.Read()
                Dim fila As New T
                For i = 0 To rd.FieldCount - 1
                    fila.Asignar(rd.GetName(i), rd.GetValue(i))
                Next
                lst.Add(fila)
            End While
        End Using
        Return lst
    End Function

    Private Shared Function Propiedad(nombre As String) As PropertyInfo
        Return GetType(T).GetProperties().FirstOrDefault(Function(p) String.Equals(p.Name, nombre, StringComparison.OrdinalIgnoreCase))
    End Function

    Private Sub Asignar(columna As String, valor As Object)
        Dim p = Propiedad(columna)
        If p Is Nothing OrElse Not p.CanWrite Then
            _adicional(columna) = If(IsDBNull(valor), "", valor)
        ElseIf Not IsDBNull(valor) Then
            p.SetValue(Me, If(p.PropertyType Is GetType(Object), valor, Convert.ChangeType(valor, p.PropertyType)))
        End If
    End Sub

    ''' <summary>The table's columns that this row has a value for, and those values.</summary>
    Private Function Valores(ByRef columnas As List(Of String)) As List(Of Object)
        Dim lst As New List(Of Object)
        columnas = New List(Of String)
        For Each c In dbTABLAS.get_lstColumnas(GetType(T).Name)
            If c.COLUMN_NAME.Equals("id", StringComparison.OrdinalIgnoreCase) Then Continue For
            Dim p = Propiedad(c.COLUMN_NAME)
            Dim valor As Object
            If p IsNot Nothing AndAlso p.CanWrite Then
                valor = p.GetValue(Me)
            ElseIf _adicional.ContainsKey(c.COLUMN_NAME) Then
                valor = _adicional(c.COLUMN_NAME)
            Else
                Continue For
            End If
            If valor Is Nothing OrElse (TypeOf valor Is Date AndAlso CDate(valor) = Nothing) OrElse (c.DATA_TYPE <> "varchar" AndAlso c.DATA_TYPE <> "text" AndAlso "".Equals(valor)) Then valor = DBNull.Value
            columnas.Add(c.COLUMN_NAME)
            lst.Add(valor)
        Next
        Return lst
    End Function

    ''' <summary>Inserts the row, keeps its new id and returns it.</summary>
    Public Function Insert(conn As MySqlConnection, trn As MySqlTransaction) As Integer
        Dim columnas As List(Of String) = Nothing
        Dim lst = Valores(columnas)
        Dim sql = String.Format("INSERT INTO {0} ({1}) VALUES ({2})", GetType(T).Name, String.Join(",", columnas),
                                String.Join(",", columnas.Select(Function(c, i) "@p" & i)))
        Using cmd = dbTABLAS.Comando(sql, conn, trn, lst.ToArray)
            cmd.ExecuteNonQuery()
            id = CInt(cmd.LastInsertedId)
        End Using
        Return id
    End Function

    Public Sub Update(conn As MySqlConnection, trn As MySqlTransaction)
        Dim columnas As List(Of String) = Nothing
        Dim lst = Valores(columnas)
        Dim sql = String.Format("UPDATE {0} SET {1} WHERE id=@p{2}", GetType(T).Name,
                                String.Join(",", columnas.Select(Function(c, i) c & "=@p" & i)), columnas.Count)
        lst.Add(id)
        dbTABLAS.Comando(sql, conn, trn, lst.ToArray).ExecuteNonQuery()
    End Sub

    Public Sub Delete(conn As MySqlConnection, trn As MySqlTransaction)
        dbTABLAS.Comando("DELETE FROM " & GetType(T).Name & " WHERE id=@p0", conn, trn, id).ExecuteNonQuery()
    End Sub

    ''' <summary>Inserts a row that has no id yet, updates it otherwise; returns the id.</summary>
    Public Function InsertUpdate(conn As MySqlConnection, trn As MySqlTransaction) As Integer
        If id = 0 Then Return Insert(conn, trn)
        Update(conn, trn)
        Return id
    End Function
End Class
