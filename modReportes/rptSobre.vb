Imports modEntities

''' <summary>The envelope's sheet: guide number, date, sender, recipient and, with detail, its documents.</summary>
Public Class rptSobre
    Inherits Telerik.Reporting.Report

    Public Sub CargarDatos(sobre As mesa_entrada, conDetalle As Boolean)
        Dim sb As New System.Text.StringBuilder
        sb.AppendLine("SOBRE Nº " & sobre.nro_guia)
        sb.AppendLine("Fecha: " & sobre.fecha.ToString("dd/MM/yyyy HH:mm"))
        sb.AppendLine("Remitente: " & sobre.vRemitente)
        sb.AppendLine("Destinatario: " & sobre.vDestinatario)
        ' Without detail the sheet ends at the recipient; with detail, a blank line and a heading
        ' precede one line per document.
        If conDetalle Then
            sb.AppendLine()
            sb.AppendLine("Documentos:")
            For Each l In sobre.lst_MesaEntradaLinea
                ' Empty fields are dropped before joining, so fields "15", "", "", "ADMIN", ""
                ' print as "15 | ADMIN".
                sb.AppendLine(String.Join(" | ", {l.nro_comprobante, l.mercaderia, l.observaciones, l.vUsuarioOrigen, l.vUsuarioDestino}.Where(Function(x) x.Length > 0)))
            Next
        End If
        ' Texto is set once with the whole text; because every AppendLine adds a line break, the
        ' text ends with one.
        Texto = sb.ToString
    End Sub
End Class
