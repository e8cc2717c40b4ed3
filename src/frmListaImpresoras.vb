''' <summary>
''' Printer models from gtd_comun.impresoras. A double click passes the row's cash drawer
''' sequence to frmHerramientas.txtSecuenciaCajon and closes the list.
''' </summary>
Public Class frmListaImpresoras

    Friend Sub cargarDatos()
        Dim dt As DataTable = consultar("SELECT * FROM impresoras ORDER BY marca, modelo", bdComunServer)

        lvListado.Items.Clear()
        For i As Integer = 0 To dt.Rows.Count - 1
            lvListado.Items.Add(dt.Rows(i).Item("marca").ToString)
            lvListado.Items(i).SubItems.Add(dt.Rows(i).Item("modelo").ToString)
            lvListado.Items(i).SubItems.Add(dt.Rows(i).Item("secuencia").ToString)
        Next
    End Sub

    Private Sub lvListado_DoubleClick(sender As Object, e As EventArgs) Handles lvListado.DoubleClick
        If lvListado.SelectedItems.Count = 0 Then Exit Sub

        frmHerramientas.txtSecuenciaCajon.Text = lvListado.SelectedItems(0).SubItems(2).Text
        Me.Dispose()
    End Sub

    Private Sub btnCerrar_Click(sender As Object, e As EventArgs) Handles btnCerrar.Click
        Me.Dispose()
    End Sub
End Class
