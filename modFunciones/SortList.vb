Imports System.Collections
Imports System.ComponentModel

''' <summary>
''' A bindable view of a list that sorts on a column header click. It wraps the given list (no
''' copy): what callers add to or remove from the list shows after ResetBindings, and sorting
''' reorders the list itself.
''' </summary>
Public Class SortList(Of T)
    Inherits BindingList(Of T)
    Private _ordenado As Boolean
    Private _direccion As ListSortDirection
    Private _propiedad As PropertyDescriptor

    Public Sub New(lista As List(Of T))
        MyBase.New(lista)
    End Sub

    Protected Overrides ReadOnly Property SupportsSortingCore As Boolean
        Get
            Return True
        End Get
    End Property

    Protected Overrides ReadOnly Property IsSortedCore As Boolean
        Get
            Return _ordenado
        End Get
    End Property

    Protected Overrides ReadOnly Property SortDirectionCore As ListSortDirection
        Get
            Return _direccion
        End Get
    End Property

    Protected Overrides ReadOnly Property SortPropertyCore As PropertyDescriptor
        Get
            Return _propiedad
        End Get
    End Property

    Protected Overrides Sub ApplySortCore(prop As PropertyDescriptor, direction As ListSortDirection)
        Dim lista = DirectCast(Items, List(Of T))
        Dim signo = If(direction = ListSortDirection.Ascending, 1, -1)
        lista.Sort(Function(a, b) signo * Comparer.Default.Compare(prop.GetValue(a), prop.GetValue(b)))
        _propiedad = prop
        _direccion = direction
        _ordenado = True
        OnListChanged(New ListChangedEventArgs(ListChangedType.Reset, -1))
    End Sub

    Protected Overrides Sub RemoveSortCore()
        _ordenado = False
    End Sub
End Class
