Imports modEntities
Imports modEstilos
Imports modFunciones

Public Class FrmPrueba


    Private Sub FrmPrueba_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ClsEstilo.AplicarEstilo(Me, ClsVariablesSesion.Instancia)
        dgvCategorias.DataSource = ClsEnumerados.Instancia.lst_ComunicacionCat
    End Sub

    Private ccEditando As comunicacion_cat
    Private filaEditando As Integer = -1
    Private colEditando As Integer = -1
    Private Sub dgvCategorias_SelectionChanged(sender As Object, e As EventArgs) Handles dgvCategorias.SelectionChanged
        ' A lock is active when filaEditando is above -1; any move to another row snaps back to
        ' the locked cell and reopens its editor, once the grid has finished changing its current
        ' cell (setting it from inside this event would be a reentrant change).
        If dgvCategorias.CurrentRow IsNot Nothing AndAlso filaEditando > -1 AndAlso filaEditando <> dgvCategorias.CurrentRow.Index Then
            BeginInvoke(Sub()
                            dgvCategorias.CurrentCell = dgvCategorias.Rows(filaEditando).Cells(colEditando)
                            dgvCategorias.BeginEdit(False)
                        End Sub)
        End If
    End Sub
    ''' <summary>
    ''' Every edit start, including the forced one in SelectionChanged, re-records the lock to the
    ''' current row and column.
    ''' </summary>
    Private Sub dgvCategorias_CellBeginEdit(sender As Object, e As DataGridViewCellCancelEventArgs) Handles dgvCategorias.CellBeginEdit
        If dgvCategorias.CurrentRow IsNot Nothing Then
            ccEditando = dgvCategorias.CurrentRow.DataBoundItem
            filaEditando = dgvCategorias.CurrentRow.Index
            colEditando = dgvCategorias.CurrentCell.ColumnIndex
            lblBloqueado.Text = "Selección Bloqueada"
        End If
    End Sub
    ''' <summary>
    ''' Setting -1 is what disables the snap-back; an edit in progress is left open.
    ''' </summary>
    Private Sub btnDesbloquear_Click(sender As Object, e As EventArgs) Handles btnDesbloquear.Click
        ccEditando = Nothing
        filaEditando = -1
        colEditando = -1
        lblBloqueado.Text = "Selección Desbloqueada"
    End Sub

    Friend WithEvents celda As DataGridViewTextBoxEditingControl
    Private Sub celda_PreviewKeyDown(sender As Object, e As PreviewKeyDownEventArgs) Handles celda.PreviewKeyDown
        FuncUtiles.PresionoTeclas(New KeyEventArgs(e.KeyData), "a")
    End Sub

    Private Sub dgvCategorias_KeyDown(sender As Object, e As KeyEventArgs) Handles dgvCategorias.KeyDown

    End Sub

    Private Sub dgvCategorias_EditingControlShowing(sender As Object, e As DataGridViewEditingControlShowingEventArgs) Handles dgvCategorias.EditingControlShowing

        If dgvCategorias.CurrentRow IsNot Nothing AndAlso dgvCategorias.CurrentCell.ColumnIndex = colEditable.Index Then
            ' Assigning the WithEvents field moves the PreviewKeyDown handler to this editor; for
            ' other columns, which reuse the same editor, the handler is detached.
            celda = TryCast(e.Control, DataGridViewTextBoxEditingControl)
        Else
            celda = Nothing
        End If

    End Sub
End Class
