''' <summary>
''' A voucher offered to an envelope: a row of the table comprobante (any of the types), or a
''' free text typed by the user (comprobante).
''' </summary>
Public Class ComprobanteAux
    Public Enum TipoComprobante
        FACTURA
        CHEQUE
        ORDEN_PAGO
        RECIBO
    End Enum

    Public Property tipo As TipoComprobante
    Public Property nro_comprobante As String = ""
    Public Property detalle As String = ""
    Public Property proceso_id As Integer
    ''' <summary>A free-text voucher.</summary>
    Public Property comprobante As String = ""

    Public ReadOnly Property vComprobante As String
        Get
            If comprobante.Length > 0 Then Return comprobante
            Return (tipo.ToString.Replace("_", " ") & " " & nro_comprobante & " " & detalle).Trim
        End Get
    End Property

    Public Function getProcesoId() As Integer
        Return proceso_id
    End Function

    Public Function getNroComprobante() As String
        Return nro_comprobante
    End Function

    ''' <summary>The vouchers of the given types.</summary>
    Public Shared Function Buscar(tipos As List(Of TipoComprobante)) As List(Of ComprobanteAux)
        Dim lst As New List(Of ComprobanteAux)
        Dim sql = "SELECT tipo, nro_comprobante, detalle, proceso_id FROM comprobante WHERE tipo IN (" &
                  String.Join(",", tipos.Select(Function(t, i) "@p" & i)) & ") ORDER BY tipo, nro_comprobante"
        Using rd = dbTABLAS.Comando(sql, ClsVariablesSesion.Instancia.getConn, Nothing, tipos.Select(Function(t) CObj(t.ToString)).ToArray).ExecuteReader()
            While rd.Read()
                lst.Add(New ComprobanteAux With {.tipo = [Enum].Parse(GetType(TipoComprobante), rd.GetString(0)), .nro_comprobante = rd.GetString(1),
                                                 .detalle = rd.GetString(2), .proceso_id = rd.GetInt32(3)})
            End While
        End Using
        Return lst
    End Function
End Class
