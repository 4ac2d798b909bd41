' Stand-in for Telerik Reporting's Report (Telerik.Reporting), which no registry serves: no
' layout or renderer, only the report's filled text, which the viewer stand-in shows.
Namespace Telerik.Reporting
    Public Class Report
        ''' <summary>The filled report as plain text.</summary>
        Public Property Texto As String = ""
    End Class
End Namespace
