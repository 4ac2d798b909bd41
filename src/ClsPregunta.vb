' Holds one current pregunta and a lazily loaded list of all preguntas; saving the current one
' inserts or updates it by row state, then clears the list so the next read reloads it from the
' database.
Imports MySql.Data.MySqlClient
Imports modEntities

Public Class ClsPregunta
    Inherits ClsMain

    Private _Pregunta As pregunta
    Private _lstPregunta As List(Of pregunta)
    Public Property Pregunta As pregunta
        Get
            ' Created empty on first read, so the getter never returns Nothing.
            If _Pregunta Is Nothing Then _Pregunta = New pregunta
            Return _Pregunta
        End Get
        Set(value As pregunta)
            _Pregunta = value
        End Set
    End Property
    Public Property lstPregunta As List(Of pregunta)
        Get
            If _lstPregunta Is Nothing Then
                _lstPregunta = pregunta.FillList(ClsVariablesSesion.Instancia.getConn)
            End If
            Return _lstPregunta
        End Get
        Set(value As List(Of pregunta))
            _lstPregunta = value
        End Set
    End Property

    Public Sub New()

    End Sub
    Public Sub PersistirPregunta()

        With Pregunta
            ' Any state other than "N" or "U" writes nothing.
            Select Case .EstadoFila
                Case "N"
                    .Insert(getConn, gettrn)
                    lstPregunta.Add(Pregunta)
                Case "U"
                    .Update(getConn, gettrn)
            End Select
        End With
        lstPregunta = Nothing
    End Sub

    Public Function FindPregunta(pregunta As String, VerBaja As Boolean) As List(Of pregunta)

        ' Empty text skips the text match; Contains is case-sensitive, and baja must equal VerBaja
        ' either way.
        If pregunta.Length > 0 Then
            Return lstPregunta.Where(Function(f) f.pregunta.Contains(pregunta) And f.baja = VerBaja).ToList
        Else
            Return lstPregunta.Where(Function(f) f.baja = VerBaja).ToList
        End If

    End Function


End Class
