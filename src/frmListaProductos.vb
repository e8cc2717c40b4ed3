''' <summary>
''' A window for browsing and reordering the product catalogue. The group list comes from
''' alm_grupos, and choosing a group reloads the product list from alm_productos for that group.
''' Moving rows with the up/down buttons only changes the ListViews and sets a dirty flag. The new
''' order is written back as sequential orden values: product order when the group changes or the
''' window is closed with the close button, group order only on that close. Add/modify actions open
''' the group or product editor modally and reload the affected list afterwards.
''' </summary>
Public Class frmListaProductos
    ''' <summary>
    ''' Holds the last product query result from cargarListado; the rows shown in lvProductos are
    ''' built from it.
    ''' </summary>
    Dim filtrado As DataTable
    Private Sub txtbusca_Click(sender As Object, e As EventArgs)
        ' Without the on-screen keyboard option the click does nothing and normal typing applies.
        If TECLADOALFABETICO = False Then Exit Sub

        Dim ins As TextBox = CType(sender, TextBox)
        With frmTecladoAlfabetico
            ' The keyboard form gets a reference to the TextBox itself, so it can write the edited
            ' text straight back.
            .txtTexto.Text = ins.Text
            .txt = ins
            Select Case ins.Name
                Case "txtbusca"
                    .gbDestino.Text = "Buscar"
            End Select

            .ShowDialog()

        End With

        ' After the modal keyboard closes, TAB moves focus off the search box.
        SendKeys.Send("{TAB}")
    End Sub
    Public Sub cargarGrupos()

        ' Only groups not in the trash, sorted by their stored orden and then by name, so the list
        ' matches the order saved by guardarOrdenGrupos.
        Dim grupos = consultar("SELECT id, concepto, color, impresora, visible FROM alm_grupos WHERE papelera=False ORDER BY orden, concepto ASC", bdEmpresaServer)

        lvGrupos.Items.Clear()

        For i As Integer = 0 To grupos.Rows.Count - 1
            ' Column order is id, name, visible flag ("X" or blank), printer; the item text is the
            ' id, which later code parses back with CInt.
            lvGrupos.Items.Add(grupos.Rows(i).Item("id"))
            lvGrupos.Items(i).SubItems.Add(grupos.Rows(i).Item("concepto"))
            If grupos.Rows(i).Item("visible") Then
                lvGrupos.Items(i).SubItems.Add("X")
            Else
                lvGrupos.Items(i).SubItems.Add("")
            End If
            lvGrupos.Items(i).SubItems.Add(grupos.Rows(i).Item("impresora"))
            ' The colour column is stored as a packed ARGB integer and becomes the row background.
            lvGrupos.Items(i).BackColor = Color.FromArgb(CInt(grupos.Rows(i).Item("color")))
        Next

        ' The first group becomes the current one, so its products are listed and the add button
        ' names it; with no groups the label keeps its previous value.
        If grupos.Rows.Count > 0 Then
            lbIdGrupo.Text = CStr(grupos.Rows(0).Item("id"))
            btnAñadirProducto.Text = "Añadir a " & grupos.Rows(0).Item("concepto")
            cargarListado()
        End If

    End Sub
    Public Sub cargarListado()

        Dim sql As String = ""
        ' A current id of 0 means no group filter: every non-deleted product is listed, and
        ' product reordering is hidden because a mixed list has no single group order to save.
        If lbIdGrupo.Text <> 0 Then
            btnSubirOrdenProducto.Visible = True
            btnBajarOrdenProducto.Visible = True
            sql = "AND idgrupo=" & lbIdGrupo.Text & ""
        Else
            btnSubirOrdenProducto.Visible = False
            btnBajarOrdenProducto.Visible = False
        End If

        filtrado = consultar("SELECT * FROM alm_productos WHERE papelera=False " & sql & " ORDER BY orden", bdEmpresaServer)

        lvProductos.Items.Clear()

        For i As Integer = 0 To filtrado.Rows.Count - 1
            lvProductos.Items.Add(filtrado.Rows(i).Item("id"))
            lvProductos.Items(i).SubItems.Add(filtrado.Rows(i).Item("concepto"))
            ' A zero price or zero combination increment is shown as an empty cell rather than as
            ' a formatted 0.
            If filtrado.Rows(i).Item("precio_venta") = 0 Then
                lvProductos.Items(i).SubItems.Add("")
            Else
                lvProductos.Items(i).SubItems.Add(FormatNumber(filtrado.Rows(i).Item("precio_venta")))
            End If

            If filtrado.Rows(i).Item("incremento_combinacion") = 0 Then
                lvProductos.Items(i).SubItems.Add("")
            Else
                lvProductos.Items(i).SubItems.Add(FormatNumber(filtrado.Rows(i).Item("incremento_combinacion")))
            End If

            lvProductos.Items(i).BackColor = Color.FromArgb(CInt(filtrado.Rows(i).Item("color")))
        Next

        ' The selection highlight disappears when the list loses focus.
        lvProductos.HideSelection = True
    End Sub
    Private Sub txtbusca_KeyDown(sender As Object, e As KeyEventArgs)
        Select Case e.KeyCode
            Case Keys.Enter
                enviarDatos()
        End Select
    End Sub
    Public Sub enviarDatos()

    End Sub
    Private Sub btnImprimir_Click(sender As Object, e As EventArgs)

    End Sub
    Private Sub btnPdf_Click(sender As Object, e As EventArgs)
        Dim archivo As String = ""

        With sfdPdf
            .Filter = "Archivos pdf (*.pdf)|*.pdf"
            .Title = "Seleccionar una archivo"
            ' The suggested file name is the window caption.
            .FileName = Me.Text
            .ShowDialog()
            If .FileName <> "" Then archivo = sfdPdf.FileName
        End With

    End Sub
    Private Sub frmListaProductos_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' Closing through the window frame only disposes the form; pending reorder flags are not
        ' saved on this path.
        Me.Dispose()
    End Sub
    Private Sub frmListaProductos_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Call cargarGrupos()
        Call cargarListado()
    End Sub
    Private Sub btnCerrar_Click(sender As Object, e As EventArgs) Handles btnCerrar.Click
        ' Unsaved moves are written to the database before the window goes away.
        If ordenGrupos = True Then guardarOrdenGrupos()
        If ordenProductos = True Then guardarOrdenProductos()

        ' For one specific company tax id, the product catalogue is also synchronised through
        ' sincronizarProductos once the new order is stored.
        If RWEMPRESA("cif") = "B12345678" Then sincronizarProductos("YOUR_CLIENT_ID", "YOUR_CLIENT_SECRET", "YOUR_BASIC_AUTH_TOKEN")
        Me.Dispose()
    End Sub
    Private Sub lvGrupos_Click(sender As Object, e As EventArgs) Handles lvGrupos.Click
        If lvGrupos.SelectedItems.Count = 0 Then Exit Sub

        ' Product order must be saved before switching groups, because cargarListado rebuilds
        ' lvProductos from the database and would drop unsaved moves.
        If ordenProductos = True Then guardarOrdenProductos()

        Dim key As Integer = lvGrupos.SelectedIndices(0)

        lbIdGrupo.Text = lvGrupos.Items(key).Text

        ' The id text is compared with 0 by implicit numeric conversion; id 0 gets the generic
        ' add-product caption.
        If lbIdGrupo.Text = 0 Then
            btnAñadirProducto.Text = "Añadir producto"
        Else
            btnAñadirProducto.Text = "Añadir a " & lvGrupos.Items(key).SubItems(1).Text
        End If

        cargarListado()
        ' Cleared after the reload because the freshly loaded list already matches the stored
        ' order.
        ordenProductos = False
    End Sub

    ''' <summary>
    ''' Set by any group move; read only when the close button is used.
    ''' </summary>
    Dim ordenGrupos As Boolean = False
    ''' <summary>
    ''' Set by any product move; saved and cleared when another group is chosen, or saved when the
    ''' close button is used.
    ''' </summary>
    Dim ordenProductos As Boolean = False

    Private Sub btnSubirOrdenGrupo_Click(sender As Object, e As EventArgs) Handles btnSubirOrdenGrupo.Click
        If lvGrupos.SelectedItems.Count = 0 Then Exit Sub
        ' The first row cannot move up, and the last row cannot move down (see the down handler),
        ' so the target index always stays within the list.
        If lvGrupos.SelectedItems(0).Index = 0 Then Exit Sub
        If lvGrupos.Items.Count > 1 Then
            MoverSeleccionGrupo(Function(index) index = 0, Function(index) index - 1)

        End If
    End Sub
    Private Sub btnBajarOrdenGrupo_Click(sender As Object, e As EventArgs) Handles btnBajarOrdenGrupo.Click
        If lvGrupos.SelectedItems.Count = 0 Then Exit Sub
        If lvGrupos.SelectedItems(0).Index = lvGrupos.Items.Count - 1 Then Exit Sub
        If lvGrupos.Items.Count > 1 Then
            MoverSeleccionGrupo(Function(index) index = 0, Function(index) index + 1)

        End If
    End Sub
    Private Sub MoverSeleccionGrupo(validacion As Func(Of Integer, Boolean), operacion As Func(Of Integer, Integer))
        ordenGrupos = True
        Try
            Dim selectedItem As ListViewItem = lvGrupos.SelectedItems(0)
            ' The target index is computed before removal. Example moving down: item at 2 of 5
            ' gives target 3; after removal 4 items remain, and inserting at 3 puts it one place
            ' lower.
            Dim nIndex As Integer = operacion(selectedItem.Index)

            ' The same ListViewItem object is removed and reinserted, keeping its subitems and
            ' colour.
            lvGrupos.Items.RemoveAt(selectedItem.Index)
            lvGrupos.Items.Insert(nIndex, selectedItem)

            lvGrupos.Focus()
            ' Reselecting the moved row lets repeated clicks keep moving the same item.
            lvGrupos.Items(nIndex).Selected = True


        Catch ex As Exception
        End Try

    End Sub
    Private Sub btnSubirOrdenProducto_Click(sender As Object, e As EventArgs) Handles btnSubirOrdenProducto.Click
        If lvProductos.SelectedItems.Count = 0 Then Exit Sub
        If lvProductos.SelectedItems(0).Index = 0 Then Exit Sub
        If lvProductos.Items.Count > 1 Then
            MoverSeleccionProducto(Function(index) index = 0, Function(index) index - 1)

        End If
    End Sub
    Private Sub btnBajarOrdenProducto_Click(sender As Object, e As EventArgs) Handles btnBajarOrdenProducto.Click
        If lvProductos.SelectedItems.Count = 0 Then Exit Sub
        If lvProductos.SelectedItems(0).Index = lvProductos.Items.Count - 1 Then Exit Sub
        If lvProductos.Items.Count > 1 Then
            MoverSeleccionProducto(Function(index) index = 0, Function(index) index + 1)

        End If
    End Sub
    Private Sub MoverSeleccionProducto(validacion As Func(Of Integer, Boolean), operacion As Func(Of Integer, Integer))
        ordenProductos = True
        Try
            Dim lastIndex As Integer = lvProductos.SelectedItems(0).Index
            Dim selectedItem As ListViewItem = lvProductos.SelectedItems(0)

            ' Here the index is computed after removal, which gives the same positions as the
            ' group version: index 4 moving up goes to 3.
            lvProductos.Items.RemoveAt(lastIndex)
            Dim nIndex As Integer = operacion(lastIndex)
            lvProductos.Items.Insert(nIndex, selectedItem)
            lvProductos.Focus()
            lvProductos.Items(nIndex).Selected = True


        Catch ex As Exception
            ' A failure is reported to the user instead of being ignored.
            MsgBox("Error al mover el producto: " & ex.Message)
        End Try

    End Sub

    Private Sub guardarOrdenProductos()
        If lvProductos.Items.Count = 0 Then Exit Sub

        frmProgreso.Show()

        Dim total As Integer = lvProductos.Items.Count
        frmProgreso.pbProceso.Maximum = total

        ' Each row's orden becomes its 1-based position: with three rows shown top to bottom as
        ' ids 7, 2, 9, they get orden 1, 2 and 3.
        For i As Integer = 0 To total - 1
            Dim idP As Integer = CInt(lvProductos.Items(i).Text)
            Dim orden As Integer = i + 1

            execSql("UPDATE alm_productos SET orden=" & orden & " WHERE id=" & idP & "", bdEmpresaServer)

            ' The progress bar maximum equals the row count, so the value runs from 0 to count-1.
            frmProgreso.progreso(i)
        Next
        frmProgreso.Close()
    End Sub
    Private Sub guardarOrdenGrupos()
        If lvGrupos.Items.Count = 0 Then Exit Sub

        frmProgreso.Show()

        Dim total As Integer = lvGrupos.Items.Count
        frmProgreso.pbProceso.Maximum = total

        ' Identical to guardarOrdenProductos but on alm_grupos; it needs the group id kept as each
        ' row's text.
        For i As Integer = 0 To lvGrupos.Items.Count - 1
            Dim idP As Integer = CInt(lvGrupos.Items(i).Text)
            Dim orden As Integer = i + 1

            execSql("UPDATE alm_grupos SET orden=" & orden & " WHERE id=" & idP & "", bdEmpresaServer)

            frmProgreso.progreso(i)
        Next
        frmProgreso.Close()
    End Sub
    Private Sub btnImprimirEtiquetas_Click(sender As Object, e As EventArgs)
    End Sub
    Private Sub btnPdfEtiquetas_Click(sender As Object, e As EventArgs)
    End Sub
    Private Sub lvProductos_ColumnClick(sender As Object, e As ColumnClickEventArgs) Handles lvProductos.ColumnClick

        Select Case e.Column
            ' Clicking the first column header checks every row; other columns do nothing.
            Case 0 'todos
                For i As Integer = 0 To lvProductos.Items.Count - 1
                    lvProductos.Items(i).Checked = True
                Next
                Exit Select
            Case Else
        End Select

    End Sub

    Private Sub btnAñadirGrupo_Click(sender As Object, e As EventArgs) Handles btnAñadirGrupo.Click

        With frmEditarGrupo
            .cargarTiempos()
            .cargarImpresoras()
            .ShowDialog()
        End With

        ' Reloading groups resets the current group to the first one and relists its products.
        cargarGrupos()
    End Sub
    Private Sub btnModificarGrupo_Click(sender As Object, e As EventArgs) Handles btnModificarGrupo.Click
        Call modificarGrupo()
    End Sub
    Private Sub modificarGrupo()
        ' With no real group selected (id 0) there is nothing to edit.
        If lbIdGrupo.Text = 0 Then Exit Sub

        With frmEditarGrupo
            .lbId.Text = lbIdGrupo.Text
            .cargarTiempos()
            .cargarImpresoras()
            ' lbId must be set before cargarGrupo, which loads the group identified by that id.
            .cargarGrupo()
            .btnEliminar.Visible = True
            .ShowDialog()
        End With

        cargarGrupos()
    End Sub
    Private Sub btnAñadirProducto_Click(sender As Object, e As EventArgs) Handles btnAñadirProducto.Click


        With frmEditarProducto

            .cargarGrupos()
            .cargarImpresoras()

            CargarComboIvas(.txtIva, Date.Now())

            ' The new product starts in the currently shown group.
            .txtGrupo.SelectedValue = lbIdGrupo.Text
            ' The default VAT is the company's configured rate as it applies at today's date.
            .txtIva.Text = ivaValor(RWEMPRESA("iva"), formatoFechaDb(Date.Now.ToShortDateString))

            .ShowDialog()
        End With

        cargarListado()
    End Sub
    Private Sub btnModificarProducto_Click(sender As Object, e As EventArgs) Handles btnModificarProducto.Click
        Call modificarProducto()
    End Sub
    Private Sub modificarProducto()
        If lvProductos.SelectedItems.Count = 0 Then Exit Sub

        ' Only the first selected row is edited.
        Dim keyItem As Integer = lvProductos.SelectedIndices(0)
        Dim idP As Integer = CInt(lvProductos.Items(keyItem).Text)

        With frmEditarProducto
            .cargarGrupos()
            .cargarImpresoras()
            CargarComboIvas(.txtIva, Date.Now())
            ' lbId must be set before cargarDatos so the editor loads that product.
            .lbId.Text = CInt(idP)
            .cargarDatos()
            .btnEliminar.Visible = True
            .ShowDialog()
        End With

        cargarListado()
    End Sub
    Private Sub lvGrupos_DoubleClick(sender As Object, e As EventArgs) Handles lvGrupos.DoubleClick
        modificarGrupo()
    End Sub
    Private Sub lvProductos_DoubleClick(sender As Object, e As EventArgs) Handles lvProductos.DoubleClick
        modificarProducto()
    End Sub
    Private Sub lvGrupos_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lvGrupos.SelectedIndexChanged

    End Sub
End Class
