' Stand-in for Telerik Reporting's WinForms ReportViewer (Telerik.ReportViewer.WinForms), which no
' registry serves: a read-only text box that shows the text of the report it is given.
Namespace Telerik.ReportViewer.WinForms
    Public Class ReportViewer
        Inherits UserControl
        Public ReadOnly Hoja As New TextBox With {.Multiline = True, .ReadOnly = True, .Dock = DockStyle.Fill,
                                                   .ScrollBars = ScrollBars.Both, .Font = New Font(FontFamily.GenericMonospace, 10)}
        Public Property Report As Telerik.Reporting.Report

        Public Sub New()
            Controls.Add(Hoja)
        End Sub

        ''' <summary>Shows the report's text.</summary>
        Public Sub RefreshReport()
            Hoja.Text = If(Report Is Nothing, "", Report.Texto.Replace(vbLf, vbCrLf))
        End Sub
    End Class
End Namespace
