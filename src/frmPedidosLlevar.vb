Imports MySql.Data.MySqlClient

''' <summary>
''' Takes the customer's details for a new takeaway order. On accept the order is saved and its id
''' is left in frmPrincipal.lbIdPedido; closing leaves lbIdPedido as it was (0) and saves nothing.
''' </summary>
Public Class frmPedidosLlevar

    ''' <summary>
    ''' Serves both txtNombre and txtComentarios; the Select on txt.Name only sets the keyboard's
    ''' caption, so an unmatched name keeps the caption from the last use.
    ''' </summary>
    Private Sub txtTexto_Click(sender As Object, e As EventArgs) Handles txtNombre.Click, txtComentarios.Click
        If TECLADOALFABETICO = False Then Exit Sub

        Dim txt As TextBox = sender
        With frmTecladoAlfabetico
            .txtTexto.Text = txt.Text
            .txt = txt
            Select Case txt.Name
                Case "txtNombre"
                    .gbDestino.Text = "Nombre"
                Case "txtComentarios"
                    .gbDestino.Text = "Comentarios"
            End Select
            .ShowDialog()
        End With
        ' Once the modal keyboard is closed, TAB moves focus on to the next control in tab order.
        SendKeys.Send("{TAB}")
    End Sub

    Private Sub txtTelefono_Click(sender As Object, e As EventArgs) Handles txtTelefono.Click
        If TECLADONUMERICO = False Then Exit Sub

        ' The keypad copies every change of its own txtTexto into txtTelefono and restores the
        ' starting text on Cancelar; the caret is put at the end so new digits are appended.
        With frmTecladoNumerico
            .txtTexto.Text = txtTelefono.Text
            .txt = txtTelefono
            .gbDestino.Text = "Telefono"
            .txtTexto.SelectionStart = .txtTexto.Text.Length
            .ShowDialog()
        End With
        SendKeys.Send("{TAB}")
    End Sub

    Private Sub btnAceptar_Click(sender As Object, e As EventArgs) Handles btnAceptar.Click
        ' Only the name is required; an empty telefono or comentarios is saved as an empty string.
        If txtNombre.Text = "" Then
            MsgBox("Es necesario que ponga el Nombre", vbInformation, "Aviso")
            txtNombre.Focus()
            Exit Sub
        End If

        ' The time is stored as HH:mm, the same as gravarFactura stores it in ing_facturas.
        conectar()
        conexionServidor.ChangeDatabase(bdEmpresaServer)
        Dim cmd As New MySqlCommand("INSERT INTO ing_pedidos (idpersonal, fecha, hora, nombre, telefono, comentarios, modificacion) VALUES (@idpersonal, @fecha, @hora, @nombre, @telefono, @comentarios, @modificacion)", conexionServidor)
        ' CInt and CDate throw if lbIdPersonal is not a whole number or txtHora is not a time, and
        ' then nothing is inserted.
        cmd.Parameters.AddWithValue("@idpersonal", CInt(frmPrincipal.lbIdPersonal.Text))
        cmd.Parameters.AddWithValue("@fecha", formatoFechaDb(txtFecha.Text))
        ' A txtHora of "9:05:30" is stored as "09:05".
        cmd.Parameters.AddWithValue("@hora", Format(CDate(txtHora.Text), "HH:mm"))
        cmd.Parameters.AddWithValue("@nombre", txtNombre.Text)
        cmd.Parameters.AddWithValue("@telefono", txtTelefono.Text)
        cmd.Parameters.AddWithValue("@comentarios", txtComentarios.Text)
        cmd.Parameters.AddWithValue("@modificacion", formatoFechaHoraDb(Date.Now))
        cmd.ExecuteNonQuery()
        frmPrincipal.lbIdPedido.Text = cmd.LastInsertedId
        conexionServidor.Close()

        Dispose()
    End Sub

    Private Sub btnCerrar_Click(sender As Object, e As EventArgs) Handles btnCerrar.Click
        Dispose()
    End Sub
End Class
