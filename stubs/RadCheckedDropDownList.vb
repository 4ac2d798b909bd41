' Stand-in for Telerik's RadCheckedDropDownList (Telerik.WinControls.UI), which no registry serves:
' a plain combo box with only the members the forms use.
Imports System.ComponentModel

Namespace Telerik.WinControls.UI
    Public Class RadCheckedDropDownList
        Inherits ComboBox
        Implements ISupportInitialize

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class
End Namespace
