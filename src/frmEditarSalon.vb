' Edits one row of lcl_salones. cargarDatos fills the name box and the form background from the
' row whose id is in lbId, and Aceptar writes both back. The color is stored as an ARGB integer
' and restored with Color.FromArgb. Eliminar only shows frmMensaje with the tag salon_eliminar,
' while eliminar flags the row papelera.
Imports MySql.Data.MySqlClient

Public Class frmEditarSalon


    Private Sub btnCerrar_Click(sender As Object, e As EventArgs) Handles btnCerrar.Click
        Me.Dispose()

    End Sub

    Private Sub btnAceptar_Click(sender As Object, e As EventArgs) Handles btnAceptar.Click

        ' An empty name saves nothing and leaves the form open.
        If txtNombre.Text = "" Then Exit Sub

        ' An empty lbId means a new salon, so a row is inserted; otherwise the row with that id is
        ' updated.
        If lbId.Text = "" Then
            ' The form's own BackColor holds the chosen color, saved as its signed ARGB integer;
            ' opaque red, for example, is -65536.
            execSql("INSERT INTO lcl_salones (nombre, color) VALUES ('" + MySqlHelper.EscapeString(txtNombre.Text) + "',  '" & BackColor.ToArgb & "')", bdEmpresaServer)
        Else
            execSql("UPDATE lcl_salones SET nombre='" + MySqlHelper.EscapeString(txtNombre.Text) + "',  color='" & BackColor.ToArgb & "' WHERE id=" + lbId.Text + " ", bdEmpresaServer)
        End If


        Me.Dispose()

    End Sub

    Private Sub btnColor_Click(sender As Object, e As EventArgs) Handles btnColor.Click

        If cdColor.ShowDialog = Windows.Forms.DialogResult.OK Then
            BackColor = cdColor.Color
        End If

    End Sub

    Private Sub btnEliminar_Click(sender As Object, e As EventArgs) Handles btnEliminar.Click

        With frmMensaje
            .lbMensaje.Text = "¿Esta seguro que quiere eliminar el salón seleccionado?"
            .pnSiNo.Visible = True
            .btnAceptar.Visible = False
            .lbDestino.Text = "salon_eliminar"
            .ShowDialog()
        End With

    End Sub

    Friend Sub cargarDatos()
        Dim row As DataRow
        Dim query = "SELECT * FROM lcl_salones WHERE id=" + (lbId.Text + "")
        ' Rows(0) throws when no row has that id.
        row = consultar(query, bdEmpresaServer).Rows(0)

        txtNombre.Text = row("nombre")
        BackColor = Color.FromArgb(row("color"))

    End Sub

    Friend Sub eliminar()
        ' The row is kept and only flagged papelera.
        execSql("UPDATE lcl_salones SET papelera=True WHERE id=" + lbId.Text + " ", bdEmpresaServer)
        Me.Dispose()
    End Sub

    Private Sub txtNombre_Click(sender As Object, e As EventArgs) Handles txtNombre.Click

        ' With the on-screen keyboard off, the box is typed into directly.
        If TECLADOALFABETICO = False Then Exit Sub

        Dim txt As TextBox = sender

        With frmTecladoAlfabetico

            .txtTexto.Text = txt.Text
            .txt = txt

            Select Case txt.Name
                Case "txtNombre"
                    .gbDestino.Text = "Nombre"

            End Select
            .ShowDialog()
        End With

        ' After the keyboard dialog closes, TAB moves focus to the next control.
        SendKeys.Send("{TAB}")

    End Sub
End Class
