''' <summary>
''' End-of-day dialog opened by frmPrincipal.btnCerrar. Aceptar ends the program; Cancelar goes back.
''' </summary>
Public Class FrmApagar

    Private Sub btnAceptar_Click(sender As Object, e As EventArgs) Handles btnAceptar.Click
        ' End, as elsewhere in the program, also stops the order listener and the update thread.
        End
    End Sub

    Private Sub btnCancelar_Click(sender As Object, e As EventArgs) Handles btnCancelar.Click
        Me.Dispose()
    End Sub
End Class
