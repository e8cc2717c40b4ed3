''' <summary>
''' Confirmation dialog: the Yes button splits the label lbDestino's text on "$", uses the first
''' part to choose an action on another form, then closes itself. The No and Accept buttons only
''' close it. The caller reads respuesta afterwards.
''' </summary>
Public Class frmMensaje
    Property respuesta As Boolean

    Private Sub btnAceptar_Click(sender As Object, e As EventArgs) Handles btnAceptar.Click
        Me.Dispose()
    End Sub

    Private Sub btnNo_Click(sender As Object, e As EventArgs) Handles btnNo.Click
        respuesta = False
        Me.Dispose()
    End Sub

    Private Sub btnSi_Click(sender As Object, e As EventArgs) Handles btnSi.Click
        respuesta = True
        ' For example, "salones_traspasarProductos$4" gives the key "salones_traspasarProductos"
        ' and the argument "4".
        Dim array As String() = lbDestino.Text.ToString.Split("$")

        Select Case array(0)
            Case "principal_quitarCuenta"
                frmPrincipal.imprimirLaCuenta()
            Case "principal_eliminarLinea"
                frmPrincipal.borrarLinea()
            Case "principal_eliminarCuenta"
                frmPrincipal.eliminarCuenta()
            Case "listadoPedodios_eliminarPedido"
                frmListadoPedidosLlevar.eliminarPedido()
            Case "EditarProducto"

            Case "listadoVentas_eliminar"
                frmListadoVentas.eliminar()
            Case "personal_eliminar"
                frmEditarPersonal.eliminar()
            Case "grupo_eliminar"
                frmEditarGrupo.eliminar()
            Case "producto_eliminar"
                frmEditarProducto.eliminar()
            Case "salon_eliminar"
                frmEditarSalon.eliminar()
            Case "salones_traspasarProductos"
                ' This key needs an integer after "$". Without one, array(1) or CInt throws.
                frmSalon.traspasarMesaProductos(CInt(array(1)))
        End Select

        ' The dialog closes even when no key matches.
        Me.Dispose()
    End Sub
End Class
