' Lets the user browse task categories in a tree and add, edit or delete them through an edit
' panel. Selecting a node stores its tarea_categoria in the shared ClsTarea instance and fills the
' fields. The toolbar buttons then mark that object with a row-state flag ("N", "U" or "D") and
' open the panel. Saving starts a transaction on ClsTarea and passes description, process and
' parent id to ModificarCategoria. It rolls back on an exception and otherwise reloads the parent
' list and the tree.
Imports modEntities
Imports modEstilos

Public Class FrmTareaCategoria

    ''' <summary>
    ''' Shared by every handler: it holds the category currently selected or being created, and the
    ''' transaction used when saving.
    ''' </summary>
    Private Cls As New ClsTarea

    Private Sub FrmTareaCategoria_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ClsEstilo.AplicarEstilo(Me, ClsVariablesSesion.Instancia)
        CerrarTodo()
        cargarArbol()
        cargarCombos()
    End Sub

    ''' <summary>
    ''' Returns the form to browsing mode: the edit panel is locked, the tree is usable and the
    ''' description is cleared.
    ''' </summary>
    Private Sub CerrarTodo()
        Panel2.Enabled = False
        trvTareaCat.Enabled = True
        txtCategoria.Text = ""
    End Sub

    Private Sub cargarArbol()
        trvTareaCat.Nodes.Clear()
        Cls.ArmarArbolCategorias(trvTareaCat)
    End Sub

    Public Sub cargarCombos()
        With cbxPadre
            .ValueMember = "id"
            .DisplayMember = "descripcion"
            .DataSource = Cls.CargarListaPadres(Cls.Tarea_categoria)
        End With
        cbxProceso.DataSource = ClsEnumerados.Instancia.lst_Tarea_categoria_proceso
    End Sub


    Private Sub TSBAgregar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSBAgregar.Click
        txtCategoria.Text = ""
        ' A fresh object replaces the selected one, so the next save acts on a new row flagged N
        ' rather than on the node last clicked.
        Cls.Tarea_categoria = New tarea_categoria
        Cls.Tarea_categoria.EstadoFila = "N"c
        Panel2.Enabled = True
        trvTareaCat.Enabled = False
    End Sub

    Private Sub TSBModificar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSBModificar.Click
        Panel2.Enabled = True
        trvTareaCat.Enabled = False
        Cls.Tarea_categoria.EstadoFila = "U"c
        ' A root category shows its own id in cbxPadre after selection. Clearing the text makes
        ' the save pass 0 as parent instead of that id.
        If Cls.Tarea_categoria.tarea_categoria_padre_id <= 0 Then
            cbxPadre.Text = ""
        End If
    End Sub

    Private Sub TSBBorrar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSBBorrar.Click
        ' Deletion only goes ahead when VerificarCategorias returns True. Otherwise the user is
        ' told to remove subcategories first.
        If Cls.VerificarCategorias(Cls.Tarea_categoria) = True Then
            Dim result As DialogResult = MessageBox.Show("Esta seguro que desea eliminar " & Cls.Tarea_categoria.descripcion, "Eliminar", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
            If result = DialogResult.Yes Then
                Cls.Tarea_categoria.EstadoFila = "D"c
                ' Deletion reuses the save path, so it also goes through validation, the
                ' transaction and the tree reload.
                TSBGuardar_Click(sender, e)
            End If
        Else
            MessageBox.Show("No puede eliminar una categoria que tenga subcategias. Elimine primero las subcategorias.", "Eliminar", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If

    End Sub

    Private Sub TSBCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSBCancelar.Click
        CerrarTodo()
    End Sub

    Private Sub TSBGuardar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSBGuardar.Click
        If ValidateChildren() Then
            Cls.IniciarTrn()
            Try
                ' An empty parent text means no parent and is sent as 0. Otherwise SelectedValue,
                ' the id member of the chosen item, becomes the parent id.
                If cbxPadre.Text = "" Then
                    Cls.ModificarCategoria(txtCategoria.Text, cbxProceso.Text, 0)
                Else
                    Cls.ModificarCategoria(txtCategoria.Text, cbxProceso.Text, CInt(cbxPadre.SelectedValue))
                End If
                ' The lists and tree are rebuilt only after a successful call, so added, renamed
                ' or removed categories show up.
                cargarCombos()
                CerrarTodo()
                cargarArbol()
            Catch ex As Exception
                Cls.gettrn.Rollback()
                MessageBox.Show("Se produjo un error " & ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End If
        ' The tree is re-enabled unless the edit panel is still open, after a failed validation or
        ' save, so a node click cannot replace the category being edited.
        trvTareaCat.Enabled = Not Panel2.Enabled
    End Sub

    Private Sub trvTareaCat_AfterSelect(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles trvTareaCat.AfterSelect
        Panel2.Enabled = False
        ' Nodes without a Tag are ignored, which leaves the previous category in Cls.
        If Not e.Node.Tag Is Nothing Then
            Cls.Tarea_categoria = CType(e.Node.Tag, tarea_categoria)
            ' The parent list is reloaded before SelectedValue is set, because CargarListaPadres
            ' is given the newly selected category.
            cargarCombos()
            With Cls.Tarea_categoria
                txtCategoria.Text = .descripcion
                ' For example, a root with id 5 selects item 5 in cbxPadre, while a child with
                ' parent id 2 selects item 2.
                If (.tarea_categoria_padre_id = 0) Then
                    cbxPadre.SelectedValue = .id
                    cbxProceso.Text = .proceso
                Else
                    cbxPadre.SelectedValue = .tarea_categoria_padre_id
                    cbxProceso.Text = .proceso
                End If
            End With
        End If
    End Sub

End Class
