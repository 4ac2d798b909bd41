Imports Telerik.WinControls.UI

''' <summary>
''' Suggests as the user types: with SuggestMode.Contains, the items one of whose words starts with the
''' typed text; with StartsWith, the items that start with it. Case-blind.
''' </summary>
Public Class CustomAutoCompleteSuggestHelper
    Inherits AutoCompleteSuggestHelper

    Public Sub New(owner As RadDropDownListElement)
        MyBase.New(owner)
    End Sub

    Protected Overrides Function Coincide(item As String, texto As String) As Boolean
        If SuggestMode = SuggestMode.StartsWith Then Return MyBase.Coincide(item, texto)
        Return (" " & item).IndexOf(" " & texto, StringComparison.CurrentCultureIgnoreCase) >= 0
    End Function
End Class
