Imports System.Reflection
Imports modEntities
Imports modComunicacion

''' <summary>What the envelope tests share: their data and answers to the program's dialogs.</summary>
Public Module SobresAyuda
    ''' <summary>Runs accion on the next visible window of the given type, then closes it with the result.</summary>
    Public Sub Elegir(tipo As String, accion As Action(Of Form), Optional resultado As DialogResult = DialogResult.OK)
        Responder(resultado, tipo, accion)
    End Sub

    ''' <summary>Answers the next picker with the row found by the text.</summary>
    Public Sub Buscar(tipo As String, texto As String)
        Elegir(tipo, Sub(f) CType(f, modEntidad.DlgBusqueda).tbxBuscar.Text = texto)
    End Sub

    ''' <summary>Answers the next message box with OK and keeps its text in the list.</summary>
    Public Sub Leer(mensajes As List(Of String))
        Elegir("MessageBoxForm", Sub(f) mensajes.Add(CStr(f.GetType.GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f))))
    End Sub

    Public Function NuevaSucursal() As sucursal
        Dim s As New sucursal With {.nombre = Unico("SUCURSAL"), .nro = 9}
        s.Insert(ClsVariablesSesion.Instancia.getConn, Nothing)
        ClsEnumerados.Instancia.lst_Sucursal = Nothing
        Return s
    End Function

    Public Function NuevoComprobante(tipo As String) As String
        Dim nro = CStr(New Random().Next(1, 99999999)).PadLeft(8, "0"c)
        Dim detalle = Unico("COMPROBANTE")
        dbTABLAS.Comando("INSERT INTO comprobante (tipo, nro_comprobante, detalle) VALUES (@p0, @p1, @p2)",
                         ClsVariablesSesion.Instancia.getConn, Nothing, tipo, "0001-" & nro, detalle).ExecuteNonQuery()
        Return detalle
    End Function

    Public Function Movimientos(linea As mesa_entrada_linea) As List(Of mesa_entrada_seguimiento)
        linea.lst_MesaEntradaSeguimiento = Nothing
        Return linea.lst_MesaEntradaSeguimiento.OrderBy(Function(m) m.fechahora).ThenBy(Function(m) m.id).ToList
    End Function
    ''' <summary>Sends the form's envelope (with Enviar, or Enviar a… answering the branch picker); returns the sheet's text.</summary>
    Public Function Enviar(frm As FrmNuevoSobre, mensajes As List(Of String), Optional enviarA As String = Nothing) As String
        Dim hoja = ""
        Leer(mensajes)
        Elegir("FrmConsultaReports", Sub(f) hoja = CType(f, modReportes.FrmConsultaReports).ReportViewer1.Hoja.Text)
        If enviarA Is Nothing Then
            frm.btnEnviar.PerformButtonClick()
        Else
            Buscar("DlgSucursal", enviarA)
            frm.btnEnviarA.PerformClick()
        End If
        Return hoja
    End Function

    ''' <summary>Adds a free-text line; returns its row.</summary>
    Public Function AgregarOtros(frm As FrmNuevoSobre, texto As String) As Integer
        Elegir("FrmIngresarObservacion", Sub(f) CType(f, modEntidad.FrmIngresarObservacion).tbxTexto.Text = texto)
        frm.btnAgregarOtros.PerformClick()
        Return frm.dgv.Rows.Count - 1
    End Function

    Public Sub ElegirFila(frm As FrmNuevoSobre, i As Integer)
        frm.dgv.CurrentCell = frm.dgv.Rows(i).Cells(frm.colComprobante.Index)
        frm.dgv.Rows(i).Selected = True
    End Sub

    ''' <summary>Sends through FrmNuevoSobre an envelope from and to what the actions pick, with the lines lineas adds.</summary>
    Public Function Sobre(remitente As Action(Of FrmNuevoSobre), destinatario As Action(Of FrmNuevoSobre), lineas As Action(Of FrmNuevoSobre), Optional enviarA As String = Nothing) As mesa_entrada
        Using frm As New FrmNuevoSobre
            frm.Show()
            remitente(frm)
            destinatario(frm)
            lineas(frm)
            Application.DoEvents()
            Enviar(frm, New List(Of String), enviarA)
            Return CType(frm.Tag, mesa_entrada)
        End Using
    End Function

    ''' <summary>
    ''' An envelope that the other branch sends to the session branch: a voucher line when one is
    ''' named, then a free-text line ("DOC i") for each destination user login ("" for none).
    ''' </summary>
    Public Function SobreEntrante(origen As sucursal, comprobante As String, ParamArray destinos() As String) As mesa_entrada
        Dim propia = Sesion.Sucursal
        Sesion.Sucursal = origen
        Try
            Return Sobre(Sub(f) f.btnRemitenteSucursal.PerformClick(),
                         Sub(f)
                             Buscar("DlgSucursal", propia.nombre)
                             f.btnDestinatarioSucursal.PerformClick()
                         End Sub,
                         Sub(f)
                             If comprobante IsNot Nothing Then
                                 Buscar("DlgComprobante", comprobante)
                                 f.btnBuscarComprobante.PerformClick()
                             End If
                             For i = 0 To destinos.Length - 1
                                 ElegirFila(f, AgregarOtros(f, "DOC " & i))
                                 If destinos(i) = "" Then Continue For
                                 Buscar("DlgUsuarios", destinos(i))
                                 f.btnAgregarDestinoLinea.PerformClick()
                             Next
                         End Sub)
        Finally
            Sesion.Sucursal = propia
        End Try
    End Function

    ''' <summary>A new user with that password, and the given roles.</summary>
    Public Function NuevoUsuario(clave As String, ParamArray roles() As Integer) As usuario
        Dim conn = Sesion.getConn
        Dim u As New usuario With {.usuario = Unico("U").Replace(" ", "")}
        u.setAdicional("clave", clave)
        u.Insert(conn, Nothing)
        For Each r In roles
            Call New usuario_rol With {.usuario_id = u.id, .rol_id = r}.Insert(conn, Nothing)
        Next
        ClsEnumerados.Instancia.lst_Usuario = Nothing
        Return u
    End Function
End Module
