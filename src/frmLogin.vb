Imports MySql.Data.MySqlClient

''' <summary>
''' Asks a staff member for their password. A correct one sets frmPrincipal.idUsuario; a wrong one,
''' or closing, leaves it at the 0 limpiarTodo set before.
''' </summary>
Public Class frmLogin

    ''' <summary>
    ''' tbPersonal holds the id and nombre of the active staff that have a password.
    ''' </summary>
    Friend Sub cargarPersonal(tbPersonal As DataTable)
        txtPersonal.DataSource = tbPersonal
        txtPersonal.ValueMember = "id"
        txtPersonal.DisplayMember = "nombre"
    End Sub

    Private Sub txtClave_Click(sender As Object, e As EventArgs) Handles txtClave.Click
        If TECLADONUMERICO = False Then Return
        Dim txt As TextBox = sender

        With frmTecladoNumerico
            .txtTexto.Text = txt.Text
            .txt = txt
            .gbDestino.Text = "Clave"
            .txtTexto.PasswordChar = txt.PasswordChar
            .txtTexto.SelectionStart = .txtTexto.Text.Length
            .ShowDialog()
        End With
    End Sub

    Private Sub btnAceptar_Click(sender As Object, e As EventArgs) Handles btnAceptar.Click
        conectar()
        conexionServidor.ChangeDatabase(bdEmpresaServer)
        Dim cmd As New MySqlCommand("SELECT clave FROM rrhh_personal WHERE id=@id", conexionServidor)
        cmd.Parameters.AddWithValue("@id", txtPersonal.SelectedValue)
        Dim clave As String = cmd.ExecuteScalar()
        conexionServidor.Close()
        If clave = txtClave.Text Then
            frmPrincipal.idUsuario = txtPersonal.SelectedValue
            Dispose()
        Else
            MsgBox("La clave no es correcta", vbExclamation, "Aviso")
            txtClave.Text = ""
        End If
    End Sub

    Private Sub btnCerrar_Click(sender As Object, e As EventArgs) Handles btnCerrar.Click
        Dispose()
    End Sub
End Class
