''' <summary>
''' Lists the staff rows in rrhh_personal that are not marked papelera, sorted by their stored
''' orden, showing id, name and phone, with each row tinted by its stored color. The up and down
''' buttons move the selected row in the list and set ordenPersonal. guardarOrdenPersonal writes the
''' new order back when the window is closed, and before the list is reloaded after an edit or
''' addition if a row was moved. Clicking a row stores its id in lbid. A double-click or
''' btnModificar then opens frmEditarPersonal for that id.
''' </summary>
Public Class frmListadoPersonal

    Private filtrado As DataTable

    Public Sub cargarListado()

        filtrado = consultar("SELECT * FROM rrhh_personal WHERE papelera=False ORDER BY orden", bdEmpresaServer)
        lvListado.Items.Clear()


        ' Items are added in row order right after Clear, so item i matches row i of filtrado,
        ' which is why the subitems and color can be set through lvListado.Items(i).
        For i As Integer = 0 To filtrado.Rows.Count - 1
            lvListado.Items.Add(filtrado.Rows(i).Item("id"))
            lvListado.Items(i).SubItems.Add(filtrado.Rows(i).Item("nombre"))
            lvListado.Items(i).SubItems.Add(filtrado.Rows(i).Item("telefono"))
            ' The color column is read as one packed ARGB integer, so its alpha byte is part of
            ' the stored value.
            lvListado.Items(i).BackColor = Color.FromArgb(filtrado.Rows(i).Item("color"))
        Next

        lvListado.HideSelection = True

    End Sub

    Public Sub modificar()

        ' An empty lbid means no row has been clicked yet, so there is nothing to edit.
        If lbid.Text = "" Then Exit Sub

        ' The id must be set before cargardatos so the editor loads that row. The delete button is
        ' made visible on this edit path.
        With frmEditarPersonal
            .lbId.Text = lbid.Text
            .cargardatos()
            .btnEliminar.Visible = True
            .ShowDialog()
        End With

        ' The reload sorts by the stored orden, so any row moves are saved first.
        If ordenPersonal = True Then guardarOrdenPersonal()
        cargarListado()

    End Sub

    Private Sub lvListado_Click(sender As Object, e As EventArgs) Handles lvListado.Click

        ' Keeps the clicked row's id for modificar, which reads it from lbid, not from the current
        ' selection.
        lbid.Text = lvListado.SelectedItems.Item(0).Text

    End Sub

    Private Sub lvListado_DoubleClick(sender As Object, e As EventArgs) Handles lvListado.DoubleClick

        enviarDatos()

    End Sub

    Sub enviarDatos()

        Try

            Dim destino As String = lbDestino.Text

            ' When lbDestino is empty, a double-click edits the row. Any other value falls through
            ' without doing anything here.
            Select Case destino
                Case ""
                    modificar()
            End Select

        Catch ex As Exception
            MsgBox(ex.Message)

        End Try

    End Sub

    Private Sub frmListadoPersonal_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        cargarListado()
    End Sub

    Private Sub btnCerrar_Click(sender As Object, e As EventArgs) Handles btnCerrar.Click
        guardarOrdenPersonal()
        ' The order is saved even if no row was moved.
        Me.Dispose()
    End Sub

    Private Sub btnSubirOrden_Click(sender As Object, e As EventArgs) Handles btnSubirOrden.Click

        If lvListado.SelectedIndices.Count = 0 Then
            Exit Sub
        End If

        ' The top row cannot move up. The bottom-row check in btnBajarOrden mirrors this, so the
        ' target index always stays inside the list.
        If lvListado.SelectedItems.Item(0).Index = 0 Then
            Exit Sub
        End If

        If lvListado.Items.Count > 1 Then
            MoverSeleccionPersonal(Function(index As Integer) index = 0, Function(index As Integer) index - 1)
        End If

    End Sub

    Private Sub btnBajarOrden_Click(sender As Object, e As EventArgs) Handles btnBajarOrden.Click

        If lvListado.SelectedIndices.Count = 0 Then
            Exit Sub
        End If

        If lvListado.SelectedItems.Item(0).Index = lvListado.Items.Count - 1 Then
            Exit Sub
        End If

        If lvListado.Items.Count > 1 Then
            MoverSeleccionPersonal(Function(index As Integer) index = 0, Function(index As Integer) index + 1)
        End If

    End Sub

    Dim ordenPersonal As Boolean = False

    ''' <summary>
    ''' The selected item is removed and inserted again at the index given by operacion. For
    ''' example, moving up from index 2 gives 1, so the item is removed and then inserted at 1. It
    ''' is selected again afterwards, so repeated clicks keep moving the same row. Any exception is
    ''' discarded.
    ''' </summary>
    Private Sub MoverSeleccionPersonal(ByVal validacion As Func(Of Integer, Boolean), ByVal operacion As Func(Of Integer, Integer))

        ordenPersonal = True
        Try

            Dim persona As ListViewItem = lvListado.SelectedItems.Item(0)

            Dim idx As Integer = operacion(persona.Index)
            lvListado.Items.RemoveAt(persona.Index)
            lvListado.Items.Insert(idx, persona)

            lvListado.Focus()
            lvListado.Items(idx).Selected = True


        Catch ex As Exception

        End Try

    End Sub

    Private Sub guardarOrdenPersonal()

        If lvListado.Items.Count > 0 Then

            Dim lonLista As Integer = lvListado.Items.Count
            Dim orden As Integer = 1

            For i As Integer = 0 To lonLista - 1
                ' Order is rewritten from list position, starting at 1: with three rows, the top
                ' row gets 1 and the bottom gets 3. This is saved when the window is closed
                ' with btnCerrar and, once rows have been moved, before the list is reloaded
                ' after an edit or addition.
                execSql("UPDATE rrhh_personal SET orden=" & orden & "  WHERE id=" & CLng(lvListado.Items(i).Text) & "", bdEmpresaServer)
                orden += 1
            Next

        End If

    End Sub

    Private Sub btnAñadir_Click(sender As Object, e As EventArgs) Handles btnAñadir.Click

        With frmEditarPersonal

            .ShowDialog()
        End With

        If ordenPersonal = True Then guardarOrdenPersonal()
        cargarListado()

    End Sub

    Private Sub btnModificar_Click(sender As Object, e As EventArgs) Handles btnModificar.Click

        modificar()

    End Sub

    Private Sub lvListado_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lvListado.SelectedIndexChanged

    End Sub
End Class
