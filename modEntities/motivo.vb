Public Class motivo
    Inherits dbENTIDAD(Of motivo)
    Public Property descripcion As String = ""
    Public Property motivo_padre_id As Integer
    Public Property pertenece As String = ""
    Public Property comunicacion_cat_id As Integer
    Public Property descripcion_dialogo As String = ""
    Public Property orden As Integer
    Public Property grupo As String = ""
    Public Property baja As Date

    ''' <summary>The id of the reason with that description (under that parent and area when given); 0 when there is none.</summary>
    Public Shared Function getMotivoId(descripcion As String, motivo_padre_id As Integer, pertenece As String) As Integer
        Dim m = FillListBySql("SELECT * FROM motivo WHERE descripcion = @p0 AND (@p1 = 0 OR motivo_padre_id = @p1) AND (@p2 = '' OR pertenece = @p2)",
                              ClsVariablesSesion.Instancia.getConn, descripcion, motivo_padre_id, pertenece).FirstOrDefault
        Return If(m Is Nothing, 0, m.id)
    End Function

    ''' <summary>The description indented by its depth in the tree, for the parent combo.</summary>
    Public Property descripcionModif As String = ""

    ''' <summary>The reason's category; an empty one when it has none.</summary>
    Public ReadOnly Property ComunicacionCategoria As comunicacion_cat
        Get
            Return If(ClsEnumerados.Instancia.lst_ComunicacionCat.Find(Function(c) c.id = comunicacion_cat_id), New comunicacion_cat)
        End Get
    End Property

    ''' <summary>Whether the dialogue text pops up when the reason is chosen (extra column emerge_dialogo).</summary>
    Public ReadOnly Property emergeDialodo As Boolean
        Get
            Return getAdicionalBooleano("emerge_dialogo")
        End Get
    End Property

    Private _vGrupos As List(Of datoCadena)
    ''' <summary>The groups the reasons use, numbered from 1 by name; the first item, id 0, is no group.</summary>
    Public ReadOnly Property vGrupos As List(Of datoCadena)
        Get
            If _vGrupos Is Nothing Then
                _vGrupos = New List(Of datoCadena) From {New datoCadena With {.id = 0, .valor = "(Sin grupo)"}}
                For Each g In FillList(ClsVariablesSesion.Instancia.getConn).Select(Function(m) m.grupo).Where(Function(x) x <> "").Distinct.OrderBy(Function(x) x)
                    _vGrupos.Add(New datoCadena With {.id = _vGrupos.Count, .valor = g})
                Next
            End If
            Return _vGrupos
        End Get
    End Property
End Class
