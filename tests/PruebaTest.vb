Imports modEntities
Imports modComunicacion
Imports Xunit

Public Class PruebaTest
    Public Sub New()
        Iniciar()
    End Sub

    <Fact>
    Public Sub EditarBloqueaLaFilaHastaDesbloquear()
        ' A new category is inserted and the cached list refreshed, so the grid's row count
        ' matches the cache and a second row exists to move to.
        Call New comunicacion_cat With {.descripcion = Unico("PRUEBA")}.Insert(ClsVariablesSesion.Instancia.getConn, Nothing)
        ClsEnumerados.Instancia.lstComunicacionCat_Refresh()
        Using frm As New FrmPrueba
            frm.Show()
            Dim dgv = frm.dgvCategorias
            Assert.Equal(ClsEnumerados.Instancia.lst_ComunicacionCat.Count, dgv.RowCount)
            ' Starting an edit in colEditable locks the selection: moving to row 1 is undone once
            ' pending events run, and the current row stays 0.
            dgv.CurrentCell = dgv.Rows(0).Cells(frm.colEditable.Index)
            dgv.BeginEdit(False)
            Assert.Equal("Selección Bloqueada", frm.lblBloqueado.Text)
            dgv.CurrentCell = dgv.Rows(1).Cells(0)
            Application.DoEvents()
            Assert.Equal(0, dgv.CurrentRow.Index)

            ' After Desbloquear and the end of the edit, moving to row 1 holds.
            frm.btnDesbloquear.PerformClick()
            Assert.Equal("Selección Desbloqueada", frm.lblBloqueado.Text)
            dgv.EndEdit()
            dgv.CurrentCell = dgv.Rows(1).Cells(0)
            Assert.Equal(1, dgv.CurrentRow.Index)
        End Using
    End Sub
End Class
