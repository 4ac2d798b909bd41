''' <summary>Shows a report.</summary>
Public Class FrmConsultaReports
    Inherits Form
    Public WithEvents ReportViewer1 As New Telerik.ReportViewer.WinForms.ReportViewer With {.Dock = DockStyle.Fill}

    Public Sub New()
        Text = "Reporte"
        Size = New Size(700, 500)
        StartPosition = FormStartPosition.CenterParent
        ' The viewer is docked Fill and is the only control, so it takes the whole window.
        Controls.Add(ReportViewer1)
    End Sub
End Class
