' Keeps survey data in memory and writes it through the entity types' Insert, Update and Delete
' methods. ClsEncuesta holds one current survey, its question links and answers, plus cached lists
' of surveys and questions. Its Cargar methods fill those lists, its Find methods filter them in
' memory, and its Persistir methods write rows according to each row's EstadoFila code.
' ClsEncuestaRespuesta and ClsEncuesta_Pregunta repeat that persist pattern for a single answer
' and a single survey-question link. Every write passes the inherited getConn and gettrn, and
' several Persistir methods set their list to Nothing afterwards, so the next read starts from an
' empty or reloaded list.
Imports System.Windows.Forms
Imports MySql.Data.MySqlClient
Imports modEstilos
Imports modFunciones
Imports modEntities
''' <summary>
''' Each property creates its backing object or empty list on first read, so reads never return
''' Nothing; assigning Nothing only makes the next read start fresh.
''' </summary>
Public Class ClsEncuesta
    Inherits ClsMain
    Dim _Encuesta As encuesta
    Dim _entidad As entidad

    Dim _EncuestaRespuesta As encuesta_respuesta
    Dim _EncuestaPregunta As encuesta_pregunta
    Dim _lstEncuesta As List(Of encuesta)
    Dim _lstPregunta As List(Of pregunta)
    Dim _lstEncuestaRespuesta As List(Of encuesta_respuesta)
    Public Property Entidad As entidad
        Get
            If _entidad Is Nothing Then
                _entidad = New entidad
            End If
            Return _entidad
        End Get
        Set(value As entidad)
            _entidad = value
        End Set
    End Property
    Public Property Encuesta As encuesta
        Get
            If _Encuesta Is Nothing Then
                _Encuesta = New encuesta
            End If
            Return _Encuesta
        End Get
        Set(value As encuesta)

            _Encuesta = value
        End Set
    End Property
    Public Property EncuestaRespuesta As encuesta_respuesta
        Get
            If _EncuestaRespuesta Is Nothing Then
                _EncuestaRespuesta = New encuesta_respuesta
            End If
            Return _EncuestaRespuesta
        End Get
        Set(value As encuesta_respuesta)

            _EncuestaRespuesta = value
        End Set
    End Property
    Public Property EncuestaPregunta As encuesta_pregunta
        Get
            If _EncuestaPregunta Is Nothing Then
                _EncuestaPregunta = New encuesta_pregunta
            End If
            Return _EncuestaPregunta
        End Get
        Set(value As encuesta_pregunta)

            _EncuestaPregunta = value
        End Set
    End Property
    Public Property lstPregunta As List(Of pregunta)
        Get
            If _lstPregunta Is Nothing Then
                _lstPregunta = New List(Of pregunta)
            End If
            Return _lstPregunta
        End Get
        Set(ByVal value As List(Of pregunta))
            _lstPregunta = value
        End Set
    End Property
    Public Property lstEncuestaRespuesta As List(Of encuesta_respuesta)
        Get
            If _lstEncuestaRespuesta Is Nothing Then
                _lstEncuestaRespuesta = New List(Of encuesta_respuesta)

            End If
            Return _lstEncuestaRespuesta
        End Get
        Set(ByVal value As List(Of encuesta_respuesta))
            _lstEncuestaRespuesta = value
        End Set
    End Property
    Public Property lstEncuesta As List(Of encuesta)
        Get
            If _lstEncuesta Is Nothing Then
                _lstEncuesta = New List(Of encuesta)
            End If
            Return _lstEncuesta
        End Get
        Set(ByVal value As List(Of encuesta))
            _lstEncuesta = value
        End Set
    End Property

#Region "Constructores"
    Sub New()

    End Sub
    ''' <summary>
    ''' Replaces the shared session instance for all code reading ClsVariablesSesion.Instancia, not
    ''' only for this object.
    ''' </summary>
    Sub New(ClsVarSes As ClsVariablesSesion)
        ClsVariablesSesion.Instancia = ClsVarSes
    End Sub
#End Region
#Region "Cargas"
#Region "Cargar Preguntas"
    Public Sub CargarPreguntas()
        ' Replaces the cached question list that FindPregunta filters.
        lstPregunta = pregunta.FillList(getConn)
    End Sub
#End Region
    Public Sub CargarEncuestasPreguntas()
        ' Reading Encuesta here creates a blank survey first if none was set, and the loaded links
        ' are attached to it.
        Encuesta.lstEncuestaPregunta = encuesta_pregunta.FillList(getConn)

    End Sub
#End Region

#Region "Find"
    ''' <summary>
    ''' Keeps links whose encuesta_id equals idencuesta and projects each to just encuesta_id and
    ''' pregunta_id; the sort key is the constant argument and LINQ ordering is stable, so matches
    ''' keep their input order.
    ''' </summary>
    Function FindEncuestasPreguntas(ByVal idencuesta As Integer, ByVal ListEncuestaPregunta As List(Of encuesta_pregunta))
        Return (From poEnc In ListEncuestaPregunta
                      Select poEnc.encuesta_id, poEnc.pregunta_id
                      Where encuesta_id = idencuesta
                      Order By idencuesta).ToList
    End Function
    Function FindPregunta(ByVal pregunta As String, VerBaja As Boolean) As List(Of pregunta)

        ' pregunta must not be Nothing, since its Length is read; an empty string skips the text
        ' match and filters on baja alone, and Contains is case-sensitive.
        If pregunta.Length > 0 Then
            FindPregunta = lstPregunta.Where(Function(h) h.pregunta.Contains(pregunta) And h.baja = VerBaja).ToList

        Else
            FindPregunta = lstPregunta.Where(Function(h) h.baja = VerBaja).ToList

        End If
    End Function
    Public Function ObtenerEncuestas(IdEncuesta As Integer) As List(Of encuesta)
        ' Searches only the cached list, so it returns an empty list when lstEncuesta was never
        ' loaded or was cleared by PersistirEncuesta.
        Return lstEncuesta.Where(Function(en) en.id = IdEncuesta).ToList
    End Function
#End Region

#Region "Persistir"
    ''' <summary>
    ''' Writes the current survey by EstadoFila: N inserts it and adds it to the cache, U updates
    ''' it, D deletes it and removes it from the cache; any other code writes nothing.
    ''' </summary>
    Sub PersistirEncuesta()
        With Encuesta
            If .EstadoFila = "N" Then
                .Insert(getConn, gettrn)
                lstEncuesta.Add(Encuesta)
            ElseIf .EstadoFila = "U" Then
                .Update(getConn, gettrn)
            ElseIf .EstadoFila = "D" Then
                .Delete(getConn, gettrn)
                lstEncuesta.Remove(Encuesta)

            End If
        End With
        ' With the field cleared, the next lstEncuesta read yields a new empty list, so
        ' FindEncuesta and ObtenerEncuestas see no surveys until CargarEncuestas runs again.
        lstEncuesta = Nothing

    End Sub
    Sub PersistirEncuestaPreguntas()
        ' Only links marked N or D are written; links marked U or with any other code are left
        ' untouched.
        For Each myEP In Encuesta.lstEncuestaPregunta
            If myEP.EstadoFila = "N" Then
                myEP.Insert(getConn, gettrn)
            ElseIf myEP.EstadoFila = "D" Then
                myEP.Delete(getConn, gettrn)
            End If
        Next
    End Sub
    ''' <summary>
    ''' Selected rows must be bound to pregunta objects when estado is N and to encuesta_pregunta
    ''' objects when it is D, or DirectCast throws; for any other estado the current
    ''' EncuestaPregunta is written once per row according to its own EstadoFila.
    ''' </summary>
    Sub PersistirEncuestaPregunta(ByVal grilla As DataGridView, ByVal estado As String)
        For Each myRow As DataGridViewRow In grilla.SelectedRows
            If estado = "N" Then
                ' The link is marked N here, so a link deleted by an earlier call is inserted
                ' again instead of deleted twice.
                With EncuestaPregunta
                    ' Every selected row overwrites this same EncuestaPregunta instance, pointing
                    ' it at the current survey and that row's question.
                    .EstadoFila = "N"c
                    .Encuesta = Encuesta
                    .Pregunta = DirectCast(myRow.DataBoundItem, pregunta)
                    .encuesta_id = .Encuesta.id
                    .pregunta_id = .Pregunta.id
                End With


            ElseIf estado = "D" Then
                ' The bound link becomes the current EncuestaPregunta, so the write below acts on
                ' the row the user selected.
                EncuestaPregunta = DirectCast(myRow.DataBoundItem, encuesta_pregunta)
                EncuestaPregunta.EstadoFila = "D"c

            End If

            With EncuestaPregunta
                If .EstadoFila = "N" Then
                    .Insert(getConn, gettrn)
                    Encuesta.lstEncuestaPregunta.Add(EncuestaPregunta)
                ElseIf .EstadoFila = "U" Then
                    .Update(getConn, gettrn)
                ElseIf .EstadoFila = "D" Then
                    .Delete(getConn, gettrn)
                    Encuesta.lstEncuestaPregunta.Remove(EncuestaPregunta)

                End If

            End With
        Next
        ' The survey's link list is left as Nothing afterwards; CargarEncuestasPreguntas refills
        ' it.
        Encuesta.lstEncuestaPregunta = Nothing
    End Sub

#End Region

    Public Sub CargarEncuestas()
        ' Reads the connection from the session instance directly rather than through the
        ' inherited getConn.
        Me.lstEncuesta = encuesta.FillList(ClsVariablesSesion.Instancia.getConn)
    End Sub

    ''' <summary>
    ''' A fin of 1900-01-01 counts as not ended. When VerBaja is True, surveys whose fin is set and is
    ''' on or before today are returned; otherwise the rest are returned.
    ''' </summary>
    Public Function FindEncuesta(ByVal nombre As String, VerBaja As Boolean) As List(Of encuesta)
        Dim Encu As List(Of encuesta)
        ' For example, with VerBaja True a survey whose fin was yesterday is kept, while one
        ' ending tomorrow or set to 1900-01-01 is dropped; with VerBaja False it is the other way
        ' round.
        If VerBaja Then
            Encu = lstEncuesta.Where(Function(e) e.fin <> CDate("1900-01-01") And e.fin <= ClsMain.FechaHoy).ToList

        Else
            Encu = lstEncuesta.Where(Function(e) e.fin = CDate("1900-01-01") Or e.fin > ClsMain.FechaHoy).ToList

        End If
        ' When a name is given, it narrows the end-date filter above. The name match is
        ' case-sensitive.
        If nombre.Length > 0 Then
            Encu = Encu.Where(Function(en) en.nombre.Contains(nombre)).ToList
        End If
        Return Encu
    End Function
    Public Function FindEncuesta(ByVal nombre As String) As List(Of encuesta)
        Dim Encu As List(Of encuesta)
        ' The branch follows the current survey's fin, not a flag: if it is after today the ended
        ' surveys are returned, otherwise those still running or with no end; a blank survey is
        ' created here if none was set.
        If Encuesta.fin > ClsMain.FechaHoy Then
            Encu = lstEncuesta.Where(Function(e) e.fin <> CDate("1900-01-01") And e.fin <= ClsMain.FechaHoy).ToList
        Else
            Encu = lstEncuesta.Where(Function(e) e.fin = CDate("1900-01-01") Or e.fin > ClsMain.FechaHoy).ToList
        End If

        ' nombre must not be Nothing, and the match is case-sensitive.
        If nombre.Length > 0 Then

            Encu = Encu.Where(Function(e) e.nombre.Contains(nombre)).ToList
        End If
        Return Encu
    End Function
    ''' <summary>
    ''' Inserts every answer in lstEncuestaRespuesta without checking EstadoFila, and leaves the
    ''' list as it is.
    ''' </summary>
    Sub PersistirEncuestaRespuesta()
        For Each myEncuestaR In lstEncuestaRespuesta
            myEncuestaR.Insert(getConn, gettrn)
        Next
    End Sub
End Class
''' <summary>
''' Persists one answer at a time; unlike ClsEncuesta, its answer list is loaded from the database
''' on first read.
''' </summary>
Public Class ClsEncuestaRespuesta
    Inherits ClsMain
    Dim _EncuestaRespuesta As encuesta_respuesta

    Dim _lstEncuestaRespuesta As List(Of encuesta_respuesta)
    Public Property EncuestaRespuesta As encuesta_respuesta
        Get
            If _EncuestaRespuesta Is Nothing Then
                _EncuestaRespuesta = New encuesta_respuesta
            End If
            Return _EncuestaRespuesta
        End Get
        Set(value As encuesta_respuesta)

            _EncuestaRespuesta = value
        End Set
    End Property

    Public Property lstEncuestaRespuesta As List(Of encuesta_respuesta)
        Get
            If _lstEncuestaRespuesta Is Nothing Then
                ' A read after PersistirEncuestaRespuesta has cleared the field queries the
                ' database again through the session connection.
                _lstEncuestaRespuesta = encuesta_respuesta.FillList(ClsVariablesSesion.Instancia.getConn)
            End If
            Return _lstEncuestaRespuesta
        End Get
        Set(ByVal value As List(Of encuesta_respuesta))
            _lstEncuestaRespuesta = value
        End Set
    End Property

#Region "Constructores"
    Sub New()

    End Sub
    Sub New(ClsVarSes As ClsVariablesSesion)
        ClsVariablesSesion.Instancia = ClsVarSes
    End Sub
#End Region
    Sub PersistirEncuestaRespuesta()
        With EncuestaRespuesta
            If .EstadoFila = "N" Then
                .Insert(getConn, gettrn)
                ' If the list is still Nothing, this Add first triggers the database load in the
                ' getter.
                lstEncuestaRespuesta.Add(EncuestaRespuesta)
            ElseIf .EstadoFila = "U" Then
                .Update(getConn, gettrn)
            ElseIf .EstadoFila = "D" Then
                .Delete(getConn, gettrn)
                lstEncuestaRespuesta.Remove(EncuestaRespuesta)

            End If

        End With
        ' Clearing the field makes the next read reload from the database instead of returning
        ' local edits.
        lstEncuestaRespuesta = Nothing
    End Sub
End Class

''' <summary>
''' Persists one survey-question link at a time; its list starts empty rather than loaded from the
''' database.
''' </summary>
Public Class ClsEncuesta_Pregunta
    Inherits ClsMain
    Dim _EncuestaPregunta As encuesta_pregunta
    Dim _lstEncuestaPregunta As List(Of encuesta_pregunta)
    Public Property EncuestaPregunta As encuesta_pregunta
        Get
            If _EncuestaPregunta Is Nothing Then
                _EncuestaPregunta = New encuesta_pregunta
            End If
            Return _EncuestaPregunta
        End Get
        Set(value As encuesta_pregunta)

            _EncuestaPregunta = value
        End Set
    End Property

    Public Property lstEncuestaPregunta As List(Of encuesta_pregunta)
        Get
            If _lstEncuestaPregunta Is Nothing Then
                _lstEncuestaPregunta = New List(Of encuesta_pregunta)
            End If
            Return _lstEncuestaPregunta
        End Get
        Set(ByVal value As List(Of encuesta_pregunta))
            _lstEncuestaPregunta = value
        End Set
    End Property

#Region "Constructores"
    Sub New()

    End Sub
    Sub New(ClsVarSes As ClsVariablesSesion)
        ClsVariablesSesion.Instancia = ClsVarSes
    End Sub
#End Region
#Region "Find"
    ''' <summary>
    ''' Same projection as ClsEncuesta.FindEncuestasPreguntas, ordered by encuesta_id, which is
    ''' equal for every match, so input order is kept.
    ''' </summary>
    Function FindEncuestasPreguntas(ByVal idencuesta As Integer, ByVal ListaEncuesta As List(Of encuesta_pregunta))
        Return (From poEnc In ListaEncuesta
                      Select poEnc.encuesta_id, poEnc.pregunta_id
                      Where encuesta_id = idencuesta
                      Order By encuesta_id).ToList
    End Function
#End Region
    ''' <summary>
    ''' N inserts the link and adds it to the list, U updates it, D deletes it and removes it; any
    ''' other EstadoFila writes nothing.
    ''' </summary>
    Sub PersistirEncuestaPregunta()
        With EncuestaPregunta
            If .EstadoFila = "N" Then
                .Insert(getConn, gettrn)
                lstEncuestaPregunta.Add(EncuestaPregunta)
            ElseIf .EstadoFila = "U" Then
                .Update(getConn, gettrn)
            ElseIf .EstadoFila = "D" Then
                .Delete(getConn, gettrn)
                lstEncuestaPregunta.Remove(EncuestaPregunta)

            End If

        End With
        ' The next lstEncuestaPregunta read then yields a new empty list, so the Add or Remove
        ' above is not visible afterwards.
        lstEncuestaPregunta = Nothing
    End Sub
End Class
