''' <summary>
''' Lists take-away orders from the server database and shows the selected order's details and
''' invoice lines. cargarDatos fills the order list and shows the first order. cargarPedido reads
''' the shared tbPedidos by row index and stores the current order id in lbId, which the delete and
''' recover paths then read. Deleting asks for confirmation through frmMensaje, and eliminarPedido
''' then removes the order and any linked invoice data and reloads the list. Recovering passes the
''' id to frmPrincipal and closes the form.
''' </summary>
Public Class frmListadoPedidosLlevar
    ''' <summary>
    ''' Holds the rows behind lvPedidos, so a list index is also a row index here.
    ''' </summary>
    Dim tbPedidos As DataTable
    Friend Sub cargarDatos()
        tbPedidos = consultar("SELECT ing_pedidos.id, ing_pedidos.fecha, ing_pedidos.hora, ing_pedidos.nombre, ing_pedidos.comentarios, ing_pedidos.telefono, rrhh_personal.nombre personal
FROM ing_pedidos JOIN rrhh_personal ON ing_pedidos.idpersonal=rrhh_personal.id 
ORDER BY ing_pedidos.fecha, ing_pedidos.hora", baseDatos:=bdEmpresaServer)

        lvPedidos.Items.Clear()
        ' The list is cleared first and rows are added in order, so Items(i) is always the item
        ' just added for row i.
        For i = 0 To tbPedidos.Rows.Count - 1
            lvPedidos.Items.Add(tbPedidos.Rows(i)("id"))
            lvPedidos.Items(i).SubItems.Add(tbPedidos.Rows(i)("fecha"))
            lvPedidos.Items(i).SubItems.Add(tbPedidos.Rows(i)("hora"))
            lvPedidos.Items(i).SubItems.Add(tbPedidos.Rows(i)("nombre"))
            lvPedidos.Items(i).SubItems.Add(tbPedidos.Rows(i)("telefono"))
        Next
        ' When no orders exist, the detail labels keep whatever they showed before.
        If tbPedidos.Rows.Count > 0 Then cargarPedido(0)
    End Sub

    Private Sub cargarPedido(fila As Integer)
        ' lbId is the form's record of the current order and is used below to filter invoice lines
        ' by idpedido.
        lbId.Text = tbPedidos.Rows(fila)("id")
        lbNombre.Text = tbPedidos.Rows(fila)("nombre")
        lbPersonal.Text = tbPedidos.Rows(fila)("personal")
        lbComentarios.Text = tbPedidos.Rows(fila)("comentarios")

        Dim tbPartidas = consultar("SELECT ing_facturaspartidas.id, ing_facturaspartidas.cantidad, alm_productos.concepto, ing_facturaspartidas.comentarios
FROM ing_facturas JOIN ing_facturaspartidas ON ing_facturas.id=ing_facturaspartidas.idfactura JOIN alm_productos ON ing_facturaspartidas.idProducto=alm_productos.id
WHERE ing_facturas.idpedido=" & lbId.Text & "", baseDatos:=bdEmpresaServer)
        lvListado.Items.Clear()
        For i = 0 To tbPartidas.Rows.Count - 1
            lvListado.Items.Add(tbPartidas.Rows(i)("id"))
            lvListado.Items(i).SubItems.Add(tbPartidas.Rows(i)("cantidad"))
            Dim cadena As String = tbPartidas.Rows(i)("concepto")
            ' A line with concepto "Pizza" and comentarios "sin queso" appears as "Pizza (sin
            ' queso)".
            If tbPartidas.Rows(i)("comentarios") <> "" Then cadena &= " (" & tbPartidas.Rows(i)("comentarios") & ")"
            lvListado.Items(i).SubItems.Add(cadena)
        Next
    End Sub

    Private Sub lvPedidos_Click(sender As Object, e As EventArgs) Handles lvPedidos.Click
        If lvPedidos.SelectedItems.Count = 0 Then Exit Sub
        ' This works because the list was built in the same order as tbPedidos.
        Dim cual As Integer = lvPedidos.SelectedIndices(0)
        cargarPedido(cual)
    End Sub


    Private Sub btnCerrar_Click(sender As Object, e As EventArgs) Handles btnCerrar.Click
        Dispose()
    End Sub

    Private Sub btnEliminar_Click(sender As Object, e As EventArgs) Handles btnEliminar.Click
        If lbId.Text = "" Then Exit Sub
        With frmMensaje
            .lbMensaje.Text = "¿Esta seguro que quiere eliminar el pedido seleccionado?"
            .pnSiNo.Visible = True
            .btnAceptar.Visible = False
            .lbDestino.Text = "listadoPedodios_eliminarPedido"
            .ShowDialog()
        End With
    End Sub
    Friend Sub eliminarPedido()
        execSql("DELETE FROM ing_pedidos WHERE id=" & lbId.Text & "", baseDatos:=bdEmpresaServer)
        ' When several invoice rows match, line items are deleted only for the first one returned.
        Dim tbExiste = consultar("SELECT * FROM  ing_facturas WHERE idpedido=" & lbId.Text & "", baseDatos:=bdEmpresaServer)
        If tbExiste.Rows.Count > 0 Then
            execSql("DELETE FROM ing_facturas WHERE idpedido=" & lbId.Text & "", baseDatos:=bdEmpresaServer)
            execSql("DELETE FROM ing_facturaspartidas WHERE idfactura=" & tbExiste.Rows(0)("id") & "", baseDatos:=bdEmpresaServer)
        End If
        ' Clearing first leaves the panel empty if the reload finds no orders. Otherwise
        ' cargarDatos shows the first order again.
        limpiar()
        cargarDatos()
    End Sub
    Private Sub limpiar()
        lbId.Text = ""
        lbNombre.Text = ""
        lbPersonal.Text = ""
        lbComentarios.Text = ""
        lvListado.Items.Clear()
    End Sub

    Private Sub btnRecuperar_Click(sender As Object, e As EventArgs) Handles btnRecuperar.Click
        recuperar()
    End Sub
    Private Sub recuperar()
        If lbId.Text = "" Then Exit Sub
        ' CInt is safe here because lbId holds a numeric id loaded from the table, and the empty
        ' case exits above.
        frmPrincipal.cargarPedidoLlevar(CInt(lbId.Text))
        Me.Dispose()
    End Sub

    Private Sub lvPedidos_DoubleClick(sender As Object, e As EventArgs) Handles lvPedidos.DoubleClick
        recuperar()
    End Sub

    Private Sub lvPedidos_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lvPedidos.SelectedIndexChanged

    End Sub
End Class
