Imports modEntities

''' <summary>The reasons (motivo) of the communications: their tree and their saving.</summary>
Public Class ClsComunicacion
    Inherits ClsMain

    Private _Motivo As motivo
    ''' <summary>The reason being edited; set to Nothing, a new one takes its place.</summary>
    Public Property Motivo As motivo
        Get
            If _Motivo Is Nothing Then _Motivo = New motivo
            Return _Motivo
        End Get
        Set(value As motivo)
            _Motivo = value
        End Set
    End Property

    Private _lstMotivos As List(Of motivo)
    ''' <summary>Every reason, loaded once and again after each save.</summary>
    Private ReadOnly Property lstMotivos As List(Of motivo)
        Get
            If _lstMotivos Is Nothing Then _lstMotivos = modEntities.motivo.FillList(getConn)
            Return _lstMotivos
        End Get
    End Property

    ''' <summary>The children of a reason among the given ones, by orden and description.</summary>
    Private Function Hijos(lista As List(Of motivo), padreId As Integer) As List(Of motivo)
        Return lista.Where(Function(m) m.motivo_padre_id = padreId).OrderBy(Function(m) m.orden).ThenBy(Function(m) m.descripcion).ToList
    End Function

    ''' <summary>
    ''' Fills the tree with the active reasons, or with the inactive ones, each under its parent (a reason whose
    ''' parent is not shown is a root); each node's Tag is its motivo.
    ''' </summary>
    Public Sub ArmarArbolMotivos(TrV As TreeView, inactivos As Boolean)
        Dim mostrados = lstMotivos.FindAll(Function(m) m.vDadaDeBaja = inactivos)
        For Each m In mostrados.Where(Function(x) Not mostrados.Exists(Function(p) p.id = x.motivo_padre_id)).OrderBy(Function(x) x.orden).ThenBy(Function(x) x.descripcion)
            crearNodo(TrV.Nodes, m, mostrados)
        Next
    End Sub

    Private Sub crearNodo(nodos As TreeNodeCollection, m As motivo, mostrados As List(Of motivo))
        Dim Nodo = nodos.Add(m.descripcion)
        Nodo.Tag = m
        For Each hijo In Hijos(mostrados, m.id)
            crearNodo(Nodo.Nodes, hijo, mostrados)
        Next
    End Sub

    ''' <summary>
    ''' The reasons under Id, each followed by its own, with descripcionModif indented by depth: the first level
    ''' takes Separador, deeper ones "-- " and a tab more per level. A non-empty pertenece keeps only that area.
    ''' </summary>
    Public Function getArbolMotivos(Id As Integer, Separador As String, pertenece As String) As List(Of motivo)
        Dim Lista As New List(Of motivo)
        For Each m In Hijos(lstMotivos, Id).Where(Function(x) pertenece = "" OrElse x.pertenece = pertenece)
            m.descripcionModif = Separador & m.descripcion
            Lista.Add(m)
            Lista.AddRange(getArbolMotivos(m.id, "-- " & vbTab & Separador, pertenece))
        Next
        Return Lista
    End Function

    ''' <summary>True when no active reason has this one as its parent.</summary>
    Public Function VerificarMotivos(obj As motivo) As Boolean
        Return Not lstMotivos.Exists(Function(m) m.motivo_padre_id = obj.id AndAlso Not m.vDadaDeBaja)
    End Function

    ''' <summary>Writes Motivo as its EstadoFila says, in the open transaction; the list loads anew.</summary>
    Public Sub PersistirMotivo()
        With Motivo
            Select Case .EstadoFila
                Case "N"c
                    .id = .Insert(getConn, gettrn)
                Case "U"c
                    .Update(getConn, gettrn)
                Case "D"c
                    .Delete(getConn, gettrn)
            End Select
        End With
        _lstMotivos = Nothing
    End Sub
End Class
