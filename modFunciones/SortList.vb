Imports System.ComponentModel

''' <summary>
''' A binding list that sorts by a column (a click on a grid header). It wraps the list it is given,
''' so what the caller adds to that list shows after ResetBindings, and sorting orders that list.
''' </summary>
Public Class SortList(Of T)
    Inherits BindingList(Of T)

    Private _propiedad As PropertyDescriptor
    Private _direccion As ListSortDirection
    Private _ordenada As Boolean

    Public Sub New(lista As List(Of T))
        MyBase.New(lista)
    End Sub

    Protected Overrides ReadOnly Property SupportsSortingCore As Boolean = True

    Protected Overrides ReadOnly Property IsSortedCore As Boolean
        Get
            Return _ordenada
        End Get
    End Property

    Protected Overrides ReadOnly Property SortPropertyCore As PropertyDescriptor
        Get
            Return _propiedad
        End Get
    End Property

    Protected Overrides ReadOnly Property SortDirectionCore As ListSortDirection
        Get
            Return _direccion
        End Get
    End Property

    Protected Overrides Sub ApplySortCore(prop As PropertyDescriptor, direccion As ListSortDirection)
        Dim signo = If(direccion = ListSortDirection.Ascending, 1, -1)
        DirectCast(Items, List(Of T)).Sort(Function(a, b) signo * Comparer.Default.Compare(prop.GetValue(a), prop.GetValue(b)))
        _propiedad = prop
        _direccion = direccion
        _ordenada = True
        OnListChanged(New ListChangedEventArgs(ListChangedType.Reset, -1))
    End Sub

    Protected Overrides Sub RemoveSortCore()
        _ordenada = False
    End Sub
End Class
