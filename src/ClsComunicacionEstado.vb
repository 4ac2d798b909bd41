''' <summary>
''' Holds one communication-state entity and a list of them, creating each on first read so the
''' getters never return Nothing. Persisting writes the single entity by its row-state flag through
''' the base class's connection and transaction, then reloads the list from the database.
''' </summary>
Public Class ClsComunicacionEstado
    Inherits modEntities.ClsMain

#Region "Construcor"
    Public Sub New()

    End Sub

#End Region

#Region "Miembros"
    Private _Comunicacion_estado As modEntities.comunicacion_estado
        Public Property Comunicacion_estado As modEntities.comunicacion_estado
            Get
                If (_Comunicacion_estado Is Nothing) Then
                        _Comunicacion_estado = New modEntities.comunicacion_estado
                End If
                Return _Comunicacion_estado
            End Get
            Set(value As modEntities.comunicacion_estado)
                _Comunicacion_estado = value
            End Set
        End Property
    Private _lstComunicacion_estado As List(Of modEntities.comunicacion_estado)
        Public Property lstComunicacion_estado As List(Of modEntities.comunicacion_estado)
            Get
                If (_lstComunicacion_estado Is Nothing) Then
                        _lstComunicacion_estado = New List(Of modEntities.comunicacion_estado)
                End If
                Return _lstComunicacion_estado
            End Get
            Set(value As List(Of modEntities.comunicacion_estado))
                _lstComunicacion_estado = value
            End Set
        End Property
#End Region

#Region "Metodos"
        Public Sub CargarLstComunicacion_estado()
            ' Assigns through the setter, so the property holds the reference FillList returns.
            lstComunicacion_estado = modEntities.comunicacion_estado.FillList(getConn)
        End Sub

        Public Sub PersistirComunicacion_estado()

            With Comunicacion_estado
                ' A flag other than N, U or D matches no case, so nothing is written, but the list
                ' is still reloaded.
                Select Case .EstadoFila
                    Case "N"c
                            ' The value Insert returns becomes the entity's id, so a saved row
                            ' whose Insert returns 7 then has id 7.
                            .id = .Insert(getConn, gettrn)
                    Case "U"c
                            .Update(getConn, gettrn)
                    Case "D"c
                            .Delete(getConn, gettrn)
                End Select
            End With
            CargarLstComunicacion_estado()
        End Sub
#End Region

End Class
