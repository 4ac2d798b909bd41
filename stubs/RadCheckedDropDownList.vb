' Stand-in for Telerik's RadCheckedDropDownList (Telerik.WinControls.UI), which no registry serves:
' the drop-down list stand-in with only the members the forms use.
Namespace Telerik.WinControls.UI
    Public Class RadCheckedDropDownList
        Inherits RadDropDownList
    End Class
End Namespace
