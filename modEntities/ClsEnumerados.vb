''' <summary>Lists the screens read again and again, loaded once; a list set to Nothing loads anew.</summary>
Partial Public Class ClsEnumerados
    Public Shared ReadOnly Property Instancia As New ClsEnumerados
End Class
