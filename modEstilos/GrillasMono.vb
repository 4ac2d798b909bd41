Imports System.Reflection

''' <summary>
''' Makes a data-bound grid under Mono behave as under Windows, where the screens were made:
''' Mono raises DataBindingComplete when the source is set but not when its list is reset
''' (ResetBindings); it keeps the properties of the first list a BindingSource held, so the cells
''' of a new list come out blank; and it reads the old position against a shorter new list.
''' </summary>
Friend Class GrillasMono
    Public Shared Sub Preparar(g As DataGridView)
        Dim pendiente = False
        AddHandler g.Rows.CollectionChanged, Sub()
                                                 If pendiente OrElse Not g.IsHandleCreated Then Return
                                                 pendiente = True
                                                 g.BeginInvoke(Sub()
                                                                   pendiente = False
                                                                   Completar(g)
                                                               End Sub)
                                             End Sub
        Dim vistas As New HashSet(Of BindingSource)
        AddHandler g.DataSourceChanged, Sub()
                                            Dim bs = TryCast(g.DataSource, BindingSource)
                                            If bs Is Nothing OrElse Not vistas.Add(bs) Then Return
                                            ' Ahead of the grid, which listens again after this.
                                            AddHandler bs.CurrencyManager.ListChanged, Sub() Acotar(bs.CurrencyManager)
                                            AddHandler bs.DataSourceChanged, Sub() Reenlazar(g, bs)
                                            Reenlazar(g, bs)
                                        End Sub
    End Sub

    ''' <summary>Raises DataBindingComplete once the rows are there.</summary>
    Private Shared Sub Completar(g As DataGridView)
        GetType(DataGridView).GetMethod("OnDataBindingComplete", BindingFlags.NonPublic Or BindingFlags.Instance).
            Invoke(g, {New DataGridViewBindingCompleteEventArgs(ComponentModel.ListChangedType.Reset)})
    End Sub

    ''' <summary>Binds the grid again, so it takes the properties of the BindingSource's new list.</summary>
    Private Shared Sub Reenlazar(g As DataGridView, bs As BindingSource)
        If g.DataSource IsNot bs Then Return
        g.DataSource = Nothing
        g.DataSource = bs
    End Sub

    ''' <summary>Brings the position within the new list.</summary>
    Private Shared Sub Acotar(cm As CurrencyManager)
        If cm.Position >= cm.Count Then GetType(CurrencyManager).GetField("listposition", BindingFlags.NonPublic Or BindingFlags.Instance).SetValue(cm, cm.Count - 1)
    End Sub
End Class
