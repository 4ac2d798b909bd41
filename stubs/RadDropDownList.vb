' Stand-in for Telerik's RadDropDownList (Telerik.WinControls.UI), which no registry serves: an editable
' combo box that binds a list, shows its DisplayMember, gives SelectedValue and the bound item, and with
' AutoCompleteMode.Suggest lists the matching items under it as the user types (Up/Down move, Enter or a
' click picks, Escape closes). Only the members the forms use.
Imports System.ComponentModel

Namespace Telerik.WinControls.UI
    Public Enum SuggestMode
        StartsWith
        Contains
    End Enum

    Public Class RadDropDownList
        Inherits ComboBox
        Implements ISupportInitialize

        Public ReadOnly Property DropDownListElement As RadDropDownListElement
        Public ReadOnly Property RootElement As New RootRadElement

        Public Sub New()
            DropDownListElement = New RadDropDownListElement(Me)
        End Sub

        ''' <summary>The selected item, whose DataBoundItem is the bound object; Nothing when none.</summary>
        Public Shadows ReadOnly Property SelectedItem As RadListDataItem
            Get
                Return If(SelectedIndex < 0, Nothing, New RadListDataItem With {.DataBoundItem = Items(SelectedIndex)})
            End Get
        End Property

        ''' <summary>Selects the item whose value reads the same as the one given (so "0" finds 0).</summary>
        Public Shadows Property SelectedValue As Object
            Get
                Return MyBase.SelectedValue
            End Get
            Set(value As Object)
                SelectedIndex = Enumerable.Range(0, Items.Count).Where(Function(i) CStr(FilterItemOnProperty(Items(i), ValueMember)) = CStr(value)).DefaultIfEmpty(-1).First
            End Set
        End Property

        Protected Overrides Sub OnTextUpdate(e As EventArgs)
            MyBase.OnTextUpdate(e)
            If AutoCompleteMode <> AutoCompleteMode.None AndAlso DropDownListElement.AutoCompleteSuggest IsNot Nothing Then
                DropDownListElement.AutoCompleteSuggest.Sugerir(Text)
            End If
        End Sub

        Protected Overrides Sub OnKeyDown(e As KeyEventArgs)
            If DropDownListElement.AutoCompleteSuggest IsNot Nothing Then DropDownListElement.AutoCompleteSuggest.Tecla(e)
            If Not e.Handled Then MyBase.OnKeyDown(e)
        End Sub

        Protected Overrides Sub OnLeave(e As EventArgs)
            MyBase.OnLeave(e)
            If DropDownListElement.AutoCompleteSuggest IsNot Nothing Then BeginInvoke(New MethodInvoker(AddressOf DropDownListElement.AutoCompleteSuggest.OcultarSinFoco))
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class RadListDataItem
        Public Property DataBoundItem As Object
    End Class

    ''' <summary>The layout the designer records for the control.</summary>
    Public Class RootRadElement
        Public Property ControlBounds As Rectangle
        Public Property StretchVertically As Boolean
    End Class

    Public Class RadDropDownListElement
        Public ReadOnly Property Owner As RadDropDownList
        Public Property AutoCompleteSuggest As AutoCompleteSuggestHelper

        Friend Sub New(owner As RadDropDownList)
            Me.Owner = owner
        End Sub
    End Class

    ''' <summary>Lists under the control the items that match the typed text, as SuggestMode says.</summary>
    Public Class AutoCompleteSuggestHelper
        Private ReadOnly lista As New ListBox With {.TabStop = False}
        Private ReadOnly indices As New List(Of Integer)
        Public ReadOnly Property Owner As RadDropDownListElement
        Public Property SuggestMode As SuggestMode

        Public Sub New(owner As RadDropDownListElement)
            Me.Owner = owner
            AddHandler lista.MouseClick, Sub() Elegir()
            AddHandler lista.LostFocus, Sub() OcultarSinFoco()
        End Sub

        ''' <summary>Whether an item's text matches the typed text (case-blind).</summary>
        Protected Overridable Function Coincide(item As String, texto As String) As Boolean
            If SuggestMode = SuggestMode.Contains Then Return item.IndexOf(texto, StringComparison.CurrentCultureIgnoreCase) >= 0
            Return item.StartsWith(texto, StringComparison.CurrentCultureIgnoreCase)
        End Function

        Friend Sub Sugerir(texto As String)
            Dim cbx = Owner.Owner
            lista.Items.Clear()
            indices.Clear()
            For i = 0 To cbx.Items.Count - 1
                Dim t = cbx.GetItemText(cbx.Items(i))
                If texto <> "" AndAlso Coincide(t, texto) Then
                    indices.Add(i)
                    lista.Items.Add(t)
                End If
            Next
            Dim frm = cbx.FindForm
            If indices.Count = 0 OrElse frm Is Nothing Then
                Ocultar()
                Return
            End If
            frm.Controls.Add(lista)
            ' Under the control, or over it when the form has no room below.
            Dim tamaño As New Size(Math.Max(cbx.Width, cbx.DropDownWidth), lista.ItemHeight * Math.Min(8, indices.Count) + 4)
            Dim lugar = frm.PointToClient(cbx.PointToScreen(New Point(0, cbx.Height)))
            If lugar.Y + tamaño.Height > frm.ClientSize.Height Then lugar.Y -= cbx.Height + tamaño.Height
            lista.Bounds = New Rectangle(lugar, tamaño)
            lista.SelectedIndex = 0
            lista.BringToFront()
        End Sub

        Friend Sub Tecla(e As KeyEventArgs)
            If lista.Parent Is Nothing Then Return
            Select Case e.KeyCode
                Case Keys.Down
                    lista.SelectedIndex = Math.Min(lista.SelectedIndex + 1, lista.Items.Count - 1)
                    e.Handled = True
                Case Keys.Up
                    lista.SelectedIndex = Math.Max(lista.SelectedIndex - 1, 0)
                    e.Handled = True
                Case Keys.Escape
                    Ocultar()
                    e.Handled = True
                Case Keys.Enter
                    Elegir()
            End Select
        End Sub

        ''' <summary>Selects the highlighted suggestion in the control and closes the list.</summary>
        Private Sub Elegir()
            If lista.SelectedIndex >= 0 Then
                Owner.Owner.SelectedIndex = indices(lista.SelectedIndex)
                ' Mono's combo box drops the index once it has handled the typed Enter, though the box still shows
                ' the item: select again after that the item shown, which is another when the form has bound the
                ' control to another list meanwhile (so an index kept from the old list would be wrong).
                Owner.Owner.BeginInvoke(New MethodInvoker(Sub() Owner.Owner.SelectedIndex = Owner.Owner.FindStringExact(Owner.Owner.Text)))
            End If
            Ocultar()
            Owner.Owner.Focus()
        End Sub

        Friend Sub OcultarSinFoco()
            If Not lista.Focused AndAlso Not Owner.Owner.Focused Then Ocultar()
        End Sub

        Private Sub Ocultar()
            If lista.Parent IsNot Nothing Then lista.Parent.Controls.Remove(lista)
        End Sub
    End Class
End Namespace
