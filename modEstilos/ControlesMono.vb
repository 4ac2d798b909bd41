Imports System.Reflection

''' <summary>
''' Makes tool strip boxes and combo boxes under Mono behave as under Windows, where the screens were made:
''' Mono lays a tool strip's text box out 0 pixels wide, so it takes no typing and hides the button after
''' it, though it keeps the size the designer gave it; it leaves an editable combo blank when the item
''' already selected is picked again; and it draws a normally drawn combo's rows ItemHeight high, which
''' the designer may have set below the height of the text.
''' </summary>
Friend Class ControlesMono
    Public Shared Sub Preparar(controles As IEnumerable(Of Control))
        For Each h In controles.OfType(Of ToolStrip).SelectMany(Function(ts) ts.Items.OfType(Of ToolStripControlHost))
            h.Control.MinimumSize = New Size(CType(GetType(ToolStripItem).GetField("explicit_size", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(h), Size).Width, 0)
        Next
        For Each c In controles.OfType(Of ComboBox)
            AddHandler c.SelectionChangeCommitted, Sub() If c.Text = "" AndAlso c.SelectedIndex >= 0 Then c.Text = c.GetItemText(c.SelectedItem)
            If c.DrawMode = DrawMode.Normal Then c.ItemHeight = Math.Max(c.ItemHeight, c.Font.Height + 2)
        Next
    End Sub
End Class
