' Saves one category and its role assignments through getConn and gettrn, choosing the write for
' each row from its EstadoFila code. The category is written first, then its roles, so a newly
' inserted category's id is already set when the roles take it as their foreign key. After saving,
' the category list is reloaded, and by default the cached role and user-role lists are set to
' Nothing.
Imports modEntities
Imports MySql.Data.MySqlClient

Public Class ClsComunicacionCategoria
    Inherits ClsMain

    Private _Comunicacion_categoria As comunicacion_cat
    Property Comunicacion_categoria As comunicacion_cat
        Get
            ' Created on first read, so callers never get Nothing here, even after the setter was
            ' given Nothing.
            If _Comunicacion_categoria Is Nothing Then
                _Comunicacion_categoria = New comunicacion_cat
            End If
            Return _Comunicacion_categoria
        End Get
        Set(value As comunicacion_cat)
            _Comunicacion_categoria = value
        End Set
    End Property

    Private _lstComunicacion_categoria As List(Of comunicacion_cat)
    Property lstComunicacion_categoria As List(Of comunicacion_cat)
        Get
            If _lstComunicacion_categoria Is Nothing Then
                _lstComunicacion_categoria = New List(Of comunicacion_cat)
            End If
            Return _lstComunicacion_categoria
        End Get
        Set(value As List(Of comunicacion_cat))
            _lstComunicacion_categoria = value
        End Set
    End Property

    Public Sub CargarLstComunicacion_categoria()
        ' Replaces the whole list with a fresh read; it is passed the connection only, not the
        ' transaction.
        lstComunicacion_categoria = comunicacion_cat.FillList(getConn)
    End Sub

    Public Sub PersistirComunicacion_categoria(Optional ByRef limpiarEnumerados As Boolean = True)
        With Comunicacion_categoria
            Select Case .EstadoFila
                ' Insert returns the new key, which is stored in id for the role pass below; a
                ' state other than N, U or D skips the category write.
                Case "N"c
                    .id = .Insert(getConn, gettrn)
                Case "U"c
                    .Update(getConn, gettrn)
                Case "D"c
                    .Delete(getConn, gettrn)
            End Select
            ' Runs for every state, including after a delete, so role rows are handled in the same
            ' call.
            PersistirComunicacionCategoriaRoles(Comunicacion_categoria)
        End With

        CargarLstComunicacion_categoria()

        ' Passing False keeps the cached lists, including the session user's role list, as they
        ' are.
        If limpiarEnumerados Then
            modEntities.ClsEnumerados.Instancia.lstComunicacionCategoriaRol = Nothing
            modEntities.ClsEnumerados.Instancia.Roles = Nothing
            modEntities.ClsEnumerados.Instancia.Usuario_Roles = Nothing
            modEntities.ClsVariablesSesion.Instancia.Usuario.lst_UsuarioRol = Nothing
        End If
    End Sub
    Private _ComunicacionCategoriaRol As comunicacion_cat_rol
    Property ComunicacionCategoriaRol As comunicacion_cat_rol
        Get
            If _ComunicacionCategoriaRol Is Nothing Then
                _ComunicacionCategoriaRol = New comunicacion_cat_rol
            End If
            Return _ComunicacionCategoriaRol
        End Get
        Set(value As comunicacion_cat_rol)
            _ComunicacionCategoriaRol = value
        End Set
    End Property

    Private Sub PersistirComunicacionCategoriaRoles(ByRef ct As comunicacion_cat)
        For Each RolAsignado In ct.lstComunicacionCategoriaRol
            'Completar la clave foránea
            If RolAsignado.comunicacion_cat_id = 0 Then
                RolAsignado.comunicacion_cat_id = ct.id
            End If

            'Persistiendo
            Select Case RolAsignado.EstadoFila
                Case "N"c
                    RolAsignado.Insert(getConn, gettrn)
                Case "U"c
                    RolAsignado.Update(getConn, gettrn)
                Case "D"c
                    RolAsignado.Delete(getConn, gettrn)
            End Select
        Next
    End Sub


End Class
