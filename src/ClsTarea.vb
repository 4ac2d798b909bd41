' Holds the working state for task handling: the current task, its category, user, entity, linked
' communication and finalization record, plus several task lists. It saves them through the
' inherited connection and transaction (getConn, gettrn, IniciarTrn). Every object property
' creates an empty instance on first read, so callers can fill fields without null checks, and
' assigning Nothing makes the next read start fresh. Saving a new task writes the communication,
' then the communication line, then the task, because each insert's returned id is the next row's
' foreign key. Some methods commit the transaction themselves; others only write inside gettrn and
' leave commit or rollback to the caller. Category trees and lists are built from the cached list
' in ClsEnumerados.Instancia.
Imports System.Windows.Forms
Imports MySql.Data.MySqlClient
Imports modEntities

Public Class ClsTarea
    Inherits ClsMain

    Private _Tarea As tarea
    ''' <summary>
    ''' Tarea
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property Tarea() As tarea
        Get
            ' Lazy creation means the getter never returns Nothing, so an assigned Nothing only
            ' lasts until the next read; the other object and list properties below follow the
            ' same pattern.
            If _Tarea Is Nothing Then
                _Tarea = New tarea
            End If
            Return _Tarea
        End Get
        Set(ByVal value As tarea)
            _Tarea = value
        End Set
    End Property
    ''' <summary>
    ''' En caso de que la tarea sea un cliente potencial
    ''' </summary>
    ''' 
    ''' <remarks></remarks>
    Public Property Entidad() As entidad
        Get
            If _Entidad Is Nothing Then
                _Entidad = New entidad
            End If
            Return _Entidad
        End Get
        Set(ByVal value As entidad)
            _Entidad = value
        End Set
    End Property

    Private _Entidad As entidad
    Private _Usuario As usuario
    Private _Tarea_Categoria As tarea_categoria
    Sub New()
        ' The field is filled here as well as lazily in the getter, so a fresh instance already
        ' holds a communication before any read.
        _Comunicacion = New comunicacion
    End Sub
    ''' <summary>
    ''' Nueva comunicacion vinculada a la tarea
    ''' </summary>
    ''' <remarks></remarks>
    Private _Comunicacion As comunicacion
    Public Overloads Property Comunicacion() As comunicacion
        Get
            If _Comunicacion Is Nothing Then
                _Comunicacion = New comunicacion
            End If
            Return _Comunicacion
        End Get
        Set(ByVal value As comunicacion)
            _Comunicacion = value
        End Set
    End Property
    Public Property Tarea_categoria() As tarea_categoria
        Get
            If _Tarea_Categoria Is Nothing Then
                _Tarea_Categoria = New tarea_categoria
            End If
            Return _Tarea_Categoria
        End Get
        Set(ByVal value As tarea_categoria)
            _Tarea_Categoria = value
        End Set
    End Property
    Public Property Usuario() As usuario
        Get
            If _Usuario Is Nothing Then
                _Usuario = New usuario
            End If
            Return _Usuario
        End Get
        Set(ByVal value As usuario)
            _Usuario = value
        End Set
    End Property
    Private _lst_TareaUsuario As List(Of tarea)
    Public Property lst_TareaUsuario() As List(Of tarea)
        Get
            If _lst_TareaUsuario Is Nothing Then
                _lst_TareaUsuario = New List(Of tarea)
            End If
            Return _lst_TareaUsuario
        End Get
        Set(ByVal value As List(Of tarea))
            _lst_TareaUsuario = value
        End Set
    End Property
    Private _lst_Tarea As List(Of tarea)
    Public Property lst_Tarea() As List(Of tarea)
        Get
            If _lst_Tarea Is Nothing Then
                _lst_Tarea = New List(Of tarea)
            End If
            Return _lst_Tarea
        End Get
        Set(value As List(Of tarea))
            _lst_Tarea = value
        End Set
    End Property
    Private _lst_UsuarioSalutacion As List(Of usuario)
    Public Property lst_UsuarioSalutacion() As List(Of usuario)
        Get
            If _lst_UsuarioSalutacion Is Nothing Then
                _lst_UsuarioSalutacion = New List(Of usuario)
                ' This local shadows the _Usuario field inside this block only, so the placeholder
                ' never reaches the Usuario property.
                Dim _Usuario As New usuario
                ' The placeholder row heads the list as an "all users" choice, ahead of the real
                ' users.
                _Usuario.Entidad.apellido = "TODOS"
                _lst_UsuarioSalutacion.Add(_Usuario)
                ' The join yields one row per user-role pair, so a user holding both VENDEDOR and
                ' TELEMARKETING appears twice. The list is built only on the first read and then
                ' kept, so later role changes are not seen until the property is reset.
                _lst_UsuarioSalutacion.AddRange((From us In ClsEnumerados.Instancia.lst_Usuario
                                           Join ur In ClsEnumerados.Instancia.Usuario_Roles On us.id Equals ur.usuario_id
                                           Select New With {.us = us, .ur = ur}
                                         ).Where(Function(a) a.ur.Rol.nombre = "VENDEDOR" Or a.ur.Rol.nombre = "TELEMARKETING").Select(Function(a) a.us).ToList)

            End If
            Return _lst_UsuarioSalutacion
        End Get
        Set(ByVal value As List(Of usuario))
            _lst_UsuarioSalutacion = value
        End Set
    End Property
    Public Function PersistirListaTareas(ByRef list_tarea As List(Of tarea)) As Boolean
        ' The whole batch shares one transaction: a failure on any row rolls back every row
        ' already written in this call and returns False after showing the message.
        IniciarTrn()
        Try
            For Each objTarea As tarea In list_tarea
                ' Only "N" and "U" rows are written; rows in any other state, such as "D", are
                ' skipped without error.
                If objTarea.EstadoFila = "N" Then
                    Try
                        ' The three inserts must run in this order because each insert's return
                        ' value becomes the foreign key of the next: communication id into the
                        ' line, then line id into the task. All three rows get the same FechaHora.
                        objTarea.Comunicacion_linea.Comunicacion.fecha_hora = FechaHora
                        objTarea.Comunicacion_linea.comunicacion_id = objTarea.Comunicacion_linea.Comunicacion.Insert(getConn, gettrn)
                        objTarea.Comunicacion_linea.fechahora = FechaHora
                        objTarea.comunicacion_linea_id = objTarea.Comunicacion_linea.Insert(getConn, gettrn)
                        objTarea.fecha_hora = FechaHora
                        objTarea.Insert(getConn, gettrn)
                    Catch ex As Exception
                        gettrn.Rollback()
                        MessageBox.Show(ex.Message)
                        Return False
                    End Try
                ElseIf objTarea.EstadoFila = "U" Then
                    Try
                        objTarea.Update(getConn, gettrn)
                    Catch ex As Exception
                        gettrn.Rollback()
                        MessageBox.Show(ex.Message)
                        Return False
                    End Try
                End If
            Next

            ' Reached only when every row succeeded; the outer Catch covers failures outside the
            ' per-row handlers, such as the commit itself.
            gettrn.Commit()
            Return True
        Catch ex As Exception
            gettrn.Rollback()
            MessageBox.Show(ex.Message)
            Return False
        End Try
    End Function
    Public Function PersistirTarea() As Boolean
        ' An id of 0 marks a task that has not been stored yet. No transaction is started or
        ' committed here and exceptions propagate, so True only means no exception was thrown.
        If Tarea.id = 0 Then
            Tarea.Insert(getConn, gettrn)
        Else
            Tarea.Update(getConn, gettrn)
        End If
        Return True
    End Function
    Private _Tarea_tarea_Finalizacion As tarea_tarea_finalizacion
    Public Property Tarea_tarea_Finalizacion() As tarea_tarea_finalizacion
        Get
            If _Tarea_tarea_Finalizacion Is Nothing Then
                _Tarea_tarea_Finalizacion = New tarea_tarea_finalizacion
            End If
            Return _Tarea_tarea_Finalizacion
        End Get
        Set(ByVal value As tarea_tarea_finalizacion)
            _Tarea_tarea_Finalizacion = value
        End Set
    End Property
    Public Function PersistirFinalizacionTarea() As Boolean
        Try
            With Tarea_tarea_Finalizacion
                ' Any state other than "D" is treated as a new record and inserted.
                If .EstadoFila = "D" Then
                    .Delete(getConn, gettrn)
                Else
                    .Insert(getConn, gettrn)
                End If
            End With
            Return True
        Catch ex As Exception
            gettrn.Rollback()
            ' The rollback runs before rethrowing, and the new Exception carries only the message,
            ' not the original exception or stack trace.
            Throw New Exception(ex.Message)
        End Try
    End Function
    Public Sub FillcbxbyUsuarioEmpresa(ByRef cbx As ComboBox, empresa As empresa)
        Dim lst_usuario As New List(Of usuario)
        ' Users are gathered from every branch of the company, so a user assigned to two branches
        ' appears twice in the combo.
        For Each sucursal As sucursal In empresa.Sucursales
            lst_usuario.AddRange(sucursal.lst_UsuarioSucursal)
        Next
        With cbx
            ' The display and value members are set before DataSource so the binding uses them as
            ' soon as the list is attached.
            .DisplayMember = "usuario"
            .ValueMember = "id"
            .DataSource = lst_usuario
        End With
    End Sub
    Public Sub CargarFechaTarea(ByVal celebracion As String, ByRef clientes As List(Of cliente), ByVal diasantes As Integer)
        For Each cliente As cliente In clientes
            Select Case celebracion
                Case "CUMPLEAÑOS"
                    ' The days are subtracted before the year is fixed, so the comparison uses
                    ' the shifted date. With diasantes 5, a 2 January date becomes 28
                    ' December. Any other celebracion value leaves fecha_salutacion unchanged.
                    cliente.fecha_salutacion = cliente.fecha_nacimiento.AddDays(-diasantes)
                    FijarAñoSalutacion(cliente)
                Case "ANIVERSARIOS"
                    cliente.fecha_salutacion = cliente.fecha_casamiento.AddDays(-diasantes)
                    FijarAñoSalutacion(cliente)
                Case "PROFESIONES"
                    cliente.fecha_salutacion = cliente.Profesion.fecha_celebracion.AddDays(-diasantes)
                    FijarAñoSalutacion(cliente)
            End Select

        Next
    End Sub
    Private Sub FijarAñoSalutacion(ByRef cliente As cliente)
        ' Moves the date to its next occurrence from today, counting today itself. Example with
        ' today on day 10 of month 6: month 8 stays in the current year, month 6 day 12 stays,
        ' month 6 day 5 goes to next year, month 3 goes to next year.
        If cliente.fecha_salutacion.Month > Now.Month Then
            ' AddYears keeps month and day and lands a 29 February on 28 February when the target
            ' year is not a leap year.
            cliente.fecha_salutacion = cliente.fecha_salutacion.AddYears(Now.Year - cliente.fecha_salutacion.Year)
        ElseIf cliente.fecha_salutacion.Month = Now.Month Then
            If cliente.fecha_salutacion.Day >= Now.Day Then
                cliente.fecha_salutacion = cliente.fecha_salutacion.AddYears(Now.Year - cliente.fecha_salutacion.Year)
            Else
                cliente.fecha_salutacion = cliente.fecha_salutacion.AddYears(Now.Year - cliente.fecha_salutacion.Year + 1)
            End If
        Else
            cliente.fecha_salutacion = cliente.fecha_salutacion.AddYears(Now.Year - cliente.fecha_salutacion.Year + 1)
        End If
        ' The Sunday check runs after the year is fixed, so it uses the weekday in the target
        ' year; a Sunday becomes the following Monday.
        If cliente.fecha_salutacion.DayOfWeek = DayOfWeek.Sunday Then
            cliente.fecha_salutacion = cliente.fecha_salutacion.AddDays(1)
        End If
    End Sub
    Public Function getArbolTareaCategorias(ByVal Id As Integer, ByVal Separador As String) As List(Of tarea_categoria)
        Dim Lista As New List(Of tarea_categoria)
        ' Recursion walks the tree depth first, so each category is followed directly by its
        ' descendants. Top-level entries get the caller's Separador, while every deeper level gets
        ' the same "-- " plus tab prefix, which is not repeated per depth. The parent ids must
        ' form a tree, or the recursion does not end.
        For Each tareacategoria As tarea_categoria In (From x As tarea_categoria In ClsEnumerados.Instancia.lst_TareaCategoria Where x.tarea_categoria_padre_id = Id Select x).ToList
            ' descripcionModif is written on the cached objects themselves, so the prefix is
            ' visible wherever the cached list is used.
            tareacategoria.descripcionModif = Separador & tareacategoria.descripcion
            Lista.Add(tareacategoria)
            Lista.AddRange(getArbolTareaCategorias(tareacategoria.id, "-- " & vbTab))
        Next
        Return Lista
    End Function
    Public Sub ArmarArbolCategorias(ByVal TrV As TreeView)
        For Each categoria As tarea_categoria In (From objeto As tarea_categoria In ClsEnumerados.Instancia.lst_TareaCategoria Where objeto.tarea_categoria_padre_id = 0 Select objeto).ToList
            Dim Nodo As New TreeNode
            ' The Tag carries the category object; crearHijos reads its id back from the Tag to
            ' find the children.
            Nodo.Tag = categoria
            Nodo.Text = categoria.descripcion
            TrV.Nodes.Add(Nodo)
            crearHijos(Nodo)
        Next
    End Sub

    Private Sub crearHijos(nodoPadre As TreeNode)
        Dim Nodo As TreeNode
        ' Children are categories whose parent id equals the node's category id; the "> 0" test
        ' keeps root categories from being attached below a node whose id is 0.
        For Each categoria As tarea_categoria In (From objeto As tarea_categoria In ClsEnumerados.Instancia.lst_TareaCategoria Where objeto.tarea_categoria_padre_id = DirectCast(nodoPadre.Tag, tarea_categoria).id And objeto.tarea_categoria_padre_id > 0 Select objeto).ToList
            Nodo = nodoPadre.Nodes.Add(categoria.descripcion)
            Nodo.Tag = categoria
            crearHijos(Nodo)
        Next
    End Sub
    Public Function CargarListaPadres(Optional objcat As tarea_categoria = Nothing) As List(Of tarea_categoria)
        ' With no category, or a root category, the candidates are the roots. Otherwise the result
        ' is the category's current parent plus every category sharing that parent, including the
        ' category itself.
        If objcat Is Nothing OrElse objcat.tarea_categoria_padre_id = 0 Then
            Return (From objeto As tarea_categoria In ClsEnumerados.Instancia.lst_TareaCategoria Where objeto.tarea_categoria_padre_id = 0 Select objeto).ToList
        Else
            Return (From objeto As tarea_categoria In ClsEnumerados.Instancia.lst_TareaCategoria Where objeto.id = objcat.tarea_categoria_padre_id Or objeto.tarea_categoria_padre_id = objcat.tarea_categoria_padre_id Select objeto).ToList
        End If

    End Function
    Public Function VerificarCategorias(obcat As tarea_categoria) As Boolean
        ' True only when no cached category names obcat as its parent, i.e. obcat has no children.
        If (From o As tarea_categoria In ClsEnumerados.Instancia.lst_TareaCategoria Where obcat.id = o.tarea_categoria_padre_id).ToList.Count > 0 Then Return False
        Return True
    End Function
    Public Sub ModificarCategoria(descripcion As String, proceso As String, padreId As Integer)
        Dim LIstatareaCat As New List(Of tarea_categoria)
        For Each o As tarea_categoria In ClsEnumerados.Instancia.lst_TareaCategoria
            LIstatareaCat.Add(o.Clone)
        Next
        ' The EstadoFila of the Tarea_categoria property picks insert, update or delete. Nothing
        ' calls IniciarTrn here, yet the commit below needs gettrn to be open already.
        With Tarea_categoria
            .descripcion = descripcion
            .tarea_categoria_padre_id = padreId
            .proceso = proceso
            If .EstadoFila = "N" Then
                ' Insert's return value is stored as the id, so the category object holds its new
                ' key after the call.
                .id = .Insert(getConn, gettrn)
                LIstatareaCat.Add(Tarea_categoria)
            ElseIf .EstadoFila = "U" Then
                .Update(getConn, gettrn)
            ElseIf .EstadoFila = "D" Then
                .Delete(getConn, gettrn)
            End If
        End With
        gettrn.Commit()
        If Tarea_categoria.EstadoFila = "D" Then
            LIstatareaCat.Remove(Tarea_categoria)
        End If
        ' Clearing the shared cache makes the change visible to the tree and list builders above
        ' only once the cache is filled again.
        ClsEnumerados.Instancia.lst_TareaCategoria = Nothing
    End Sub

    Public Sub GenerarListaTareasSalutacion(desde As DateTime, hasta As DateTime)
        Dim listprofesionales As New List(Of tarea_categoria)
        ' Only categories whose proceso is CARTA or LLAMADO are passed on, and the result replaces
        ' lst_Tarea entirely.
        listprofesionales.AddRange(From tc As tarea_categoria In ClsEnumerados.Instancia.lst_TareaCategoria Where tc.proceso = "CARTA" Or tc.proceso = "LLAMADO" Select tc)
        lst_Tarea = Tarea.FillListByProcesos(listprofesionales, "FINALIZADA", desde, hasta, getConn)
    End Sub

    Public Sub ActualizarTarea()
        IniciarTrn()
        Try
            '#Marca la tarea de Revancha como Resuelta
            Tarea.estado = "FINALIZADA"
            Tarea.Update(getConn, gettrn)
            lst_Tarea.Remove(Tarea)
            lst_TareaUsuario.Remove(Tarea)
            gettrn.Commit()
        Catch ex As Exception
            gettrn.Rollback()
            MessageBox.Show(ex.Message)
        End Try
    End Sub
    Public Sub AgregarComoDialogo(Optional ByVal dialogo As Boolean = True, Optional ByVal motivoId As Integer = 0)
        ' When dialogo is True a new line is added to the task's communication. When it is False
        ' the task's own line is reused, tagged with the "TAREA INICIADA" motivo, and its id is
        ' written back to the task.
        Dim objComunicacion As comunicacion = Tarea.Comunicacion_linea.Comunicacion
        Dim cmlinea As New comunicacion_linea

        If Not dialogo Then
            cmlinea = Tarea.Comunicacion_linea
        End If

        With cmlinea
            .Comunicacion = objComunicacion
            ' The communication id is copied here, so a new communication must already be saved,
            ' for example by PersistirComunicacion, or the line gets id 0.
            .comunicacion_id = objComunicacion.id
            .Comunicacion.comunicacion_estado_id = objComunicacion.comunicacion_estado_id
            If .id = 0 Then
                .EstadoFila = "N"c
            End If
            ' A task with entidad_id 0 falls back to the entity of the session's branch;
            ' PersistirComunicacion applies the same rule.
            If Tarea.entidad_id = 0 Then
                .entidad_id = ClsVariablesSesion.Instancia.Sucursal.entidad_id
            Else
                .entidad_id = Tarea.entidad_id
            End If

            .usuario_id = ClsVariablesSesion.Instancia.Usuario.id
            .sucursal_id = ClsVariablesSesion.Instancia.Sucursal.id
            ' The description is always kept; observations are appended after " | " only when they
            ' contain text other than spaces.
            If Tarea.observaciones.Trim.Any Then
                .observaciones = Tarea.descripcion & " | " & Tarea.observaciones
            Else
                .observaciones = Tarea.descripcion
            End If

            If Not dialogo Then
                Dim id As Integer
                id = motivo.getMotivoId("TAREA INICIADA", 0, "")
                ' Both motivo errors are thrown before InsertUpdate, so nothing is written when
                ' the motivo is missing.
                If id = 0 Then
                    Throw New Exception("No se encontró el motivo del diálogo")
                End If
                .motivo_id = id
            Else
                If motivoId <> 0 Then
                    .motivo_id = motivoId
                Else
                    Throw New Exception("No se encontró el motivo del diálogo")
                End If
            End If
            .valoracion = "Buena"
            If .id = 0 Then
                .fechahora = FechaHora
            End If

        End With
        ' Uses gettrn without committing, so the caller owns the commit or rollback.
        cmlinea.InsertUpdate(getConn, gettrn)
        If Not dialogo Then
            Tarea.comunicacion_linea_id = cmlinea.id
        End If
    End Sub
    Public Sub PersistirComunicacion()
        Dim objComunicacion As comunicacion = Tarea.Comunicacion_linea.Comunicacion

        With objComunicacion
            If .id = 0 Then
                .fecha_hora = FechaHora
            End If
            If Tarea.entidad_id = 0 Then
                .entidad_id = ClsVariablesSesion.Instancia.Sucursal.entidad_id
            Else
                .entidad_id = Tarea.entidad_id
            End If
            ClsEnumerados.Instancia.lst_ComunicacionCatActivas = Nothing
            ' The communication category is matched to the task category by exact description; an
            ' id of 0 means no active match.
            Dim ComunicacionCat_Id As Integer = If(ClsEnumerados.Instancia.lst_ComunicacionCatActivas.Exists(Function(e) e.descripcion = Tarea.Tarea_categoria.descripcion), ClsEnumerados.Instancia.lst_ComunicacionCatActivas.Find(Function(e) e.descripcion = Tarea.Tarea_categoria.descripcion).id, 0)
            If ComunicacionCat_Id = 0 Then
                ' A missing category is created with pertenece "CLIENTE", the cache is refreshed,
                ' and the new row's id is used.
                Dim nuevacat As New comunicacion_cat
                With nuevacat
                    .descripcion = Tarea.Tarea_categoria.descripcion
                    .pertenece = "CLIENTE"
                    .Insert(ClsVariablesSesion.Instancia.getConn, ClsVariablesSesion.Instancia.getTrn)
                End With
                ClsEnumerados.Instancia.lstComunicacionCat_Refresh()
                ComunicacionCat_Id = nuevacat.id
            End If
            .comunicacion_cat_id = ComunicacionCat_Id
            ' A finished task always forces the FINALIZADA state; otherwise a state already set is
            ' kept, and only an unset state (0) becomes INICIADA.
            If Tarea.estado = "FINALIZADA" Then
                .comunicacion_estado_id = ClsEnumerados.Instancia.lst_ComunicacionEstado.Find(Function(e) e.nombre = "FINALIZADA").id
            ElseIf .comunicacion_estado_id = 0 Then
                .comunicacion_estado_id = ClsEnumerados.Instancia.lst_ComunicacionEstado.Find(Function(e) e.nombre = "INICIADA").id
            End If
        End With
        ' Saves through the session's connection and transaction rather than getConn/gettrn, then
        ' links the task's line to the stored communication id.
        objComunicacion.InsertUpdate(ClsVariablesSesion.Instancia.getConn, ClsVariablesSesion.Instancia.getTrn)
        Tarea.Comunicacion_linea.comunicacion_id = objComunicacion.id
    End Sub

    Public Sub CargarTareas(ByVal inicializada As Boolean,
                            ByVal procesando As Boolean,
                            ByVal conflicto As Boolean,
                            ByVal finalizada As Boolean,
                            Optional ByVal desde As DateTime = Nothing,
                            Optional ByVal hasta As DateTime = Nothing,
                            Optional usuarioRegistro As Integer = 0,
                            Optional usuarioAsignado As Integer = 0,
                            Optional tarea_categoria_id As Integer = 0)
        ' Assigning Nothing makes the next read of lst_Tarea create an empty list, so the AddRange
        ' calls below start from a cleared list.
        lst_Tarea = Nothing

        If inicializada Then
            lst_Tarea.AddRange(modEntities.tarea.FillListByFilter(ClsVariablesSesion.Instancia.getConn, usuarioAsignado, Nothing, Nothing, "INICIADA", True, False, usuarioRegistro, tarea_categoria_id))
        End If
        If procesando Then
            lst_Tarea.AddRange(modEntities.tarea.FillListByFilter(ClsVariablesSesion.Instancia.getConn, usuarioAsignado, Nothing, Nothing, "PROCESANDO", True, False, usuarioRegistro, tarea_categoria_id))
        End If
        If conflicto Then
            lst_Tarea.AddRange(modEntities.tarea.FillListByFilter(ClsVariablesSesion.Instancia.getConn, usuarioAsignado, Nothing, Nothing, "CONFLICTO", True, False, usuarioRegistro, tarea_categoria_id))
        End If
        If finalizada Then
            ' Only the FINALIZADA query is limited by dates, and only by their date part; the
            ' other states ignore desde and hasta. Optional DateTime parameters left out arrive as
            ' DateTime.MinValue.
            lst_Tarea.AddRange(modEntities.tarea.FillListByFilter(ClsVariablesSesion.Instancia.getConn, usuarioAsignado, desde.Date, hasta.Date, "FINALIZADA", True, False, usuarioRegistro, tarea_categoria_id))
        End If
        ' Prefacturas and their logs are loaded in two batch queries for all tasks instead of one
        ' query per task. Distinct ids mean tasks sharing a line trigger one lookup and all
        ' receive the first matching prefactura.
        Dim prefacturas As List(Of prefactura) = prefactura.FillListByComunicacionLineaIds((From x As tarea In lst_Tarea Select x.comunicacion_linea_id).Distinct.ToList, getConn)
        Dim prefactura_ids As List(Of Integer) = (From x As prefactura In prefacturas Select x.id).ToList
        Dim lstLog As List(Of log) = log.FillListByPrefactura(getConn, prefactura_ids)

        For Each objTarea As tarea In lst_Tarea
            Dim prefac As prefactura = prefacturas.Find(Function(x) x.comunicacion_linea_id = objTarea.comunicacion_linea_id)
            If prefac IsNot Nothing Then
                objTarea.vPrefactura = prefac
            Else
                ' Tasks without a prefactura get an empty one, so vPrefactura is never Nothing
                ' after this loop.
                objTarea.vPrefactura = New prefactura
            End If
            ' A log belongs to a prefactura when its "id" extra value equals the prefactura id.
            objTarea.vPrefactura.vLstModificacionesLog = lstLog.FindAll(Function(x) x.getAdicional("id") = objTarea.vPrefactura.id)
        Next

    End Sub
    Public Function BuscarTareasEnCurso(usuarioRespId As Integer) As List(Of tarea)
        Return modEntities.tarea.FillListByEnCursoUsuario(usuarioRespId, ClsVariablesSesion.Instancia.getConn)
    End Function
End Class
