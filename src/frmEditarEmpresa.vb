' Edits a company's details in a form whose text boxes can open an on-screen keyboard instead of
' taking typing directly. Clicking a text field opens the alphabetic keyboard, and clicking a
' phone, fax or postcode box opens the numeric one, but only when the matching global flag is on.
' Each keyboard dialog is filled with the box's current text, given a reference to the box and
' titled after the field. After the dialog closes, a Tab keystroke moves focus onward.
Partial Public Class frmEditarEmpresa
    Inherits System.Windows.Forms.Form

    Private Sub btnCerrar_Click(sender As System.Object, e As System.EventArgs) Handles btnCerrar.Click
        ' Dispose closes the form and releases its resources, so this instance cannot be shown
        ' again.
        Me.Dispose()
    End Sub

#Region "TECLADO"
    Private Sub txtTexto_Click(sender As System.Object, e As System.EventArgs) Handles txtVia.Click, txtNombreComercial.Click, txtDireccion.Click, txtNombre.Click, txtCif.Click, txtWeb.Click, txtEmail.Click, txtPais.Click, txtEmailServidorImap.Click, txtEmailServidor.Click, txtEmailContraseña.Click, txtRgseaa.Click,
        txtProvincia.Click, txtMunicipio.Click, txtPiso.Click, txtEsc.Click, txtPuerta.Click, txtNumero.Click, txtApellido2.Click, txtApellido1.Click
        ' With the alphabetic keyboard flag off, the click does nothing and the box is edited
        ' directly.
        If Not TECLADOALFABETICO Then Exit Sub

        Dim txtOrigen As TextBox = sender
        ' The keyboard's default form instance is shared by every call, so its settings carry over
        ' between clicks.
        With frmTecladoAlfabetico
            .txtTexto.Text = txtOrigen.Text
            ' The keyboard receives the source text box itself, not just its text.
            .txt = txtOrigen
            ' The title is chosen by control name, so renaming a control in the designer needs the
            ' matching case changed here.
            Select Case txtOrigen.Name
                Case "txtNombreComercial"
                    .gbDestino.Text = "Nombre comercial"
                Case "txtCif"
                    .gbDestino.Text = "CIF"
                Case "txtNombre"
                    .gbDestino.Text = "Nombre"
                Case "txtApellido2"
                    .gbDestino.Text = "Apellido2"
                Case "txtApellido1"
                    .gbDestino.Text = "Apellido1"
                Case "txtVia"
                    .gbDestino.Text = "Via"
                Case "txtDireccion"
                    .gbDestino.Text = "Dirección"
                Case "txtNumero"
                    .gbDestino.Text = "Numero"
                Case "txtEsc"
                    .gbDestino.Text = "Esc."
                Case "txtPiso"
                    .gbDestino.Text = "Piso"
                Case "txtPuerta"
                    .gbDestino.Text = "Puerta"
                Case "txtMunicipio"
                    .gbDestino.Text = "Población"
                Case "txtProvincia"
                    .gbDestino.Text = "Provincia"
                Case "txtPais"
                    .gbDestino.Text = "Pais"
                Case "txtEmail"
                    .gbDestino.Text = "Email"
                    ' Only the email field turns on the at-sign key.
                    .btnArroba.Visible = True
                Case "txtWeb"
                    .gbDestino.Text = "Web"
                Case "txtEmailServidor"
                    .gbDestino.Text = "Servidor (SMTP) email de salida"
                Case "txtEmailServidorImap"
                    .gbDestino.Text = "Servidor (IMAP) email de salida"
                Case "txtEmailContraseña"
                    .gbDestino.Text = "Contraseña email de salida"
                Case "txtRgseaa"
                    .gbDestino.Text = "RGSEAA"
            End Select
            ' ShowDialog blocks until the keyboard closes, so the Tab below runs only after
            ' editing ends.
            .ShowDialog()
        End With
        ' Sends Tab so focus moves to the next control in tab order.
        SendKeys.Send("{TAB}")
    End Sub

    Private Sub txtNumero_Click(sender As System.Object, e As System.EventArgs) Handles txtTelefono.Click, txtCp.Click, txtFax.Click, txtTelefono2.Click
        If Not TECLADONUMERICO Then Exit Sub

        Dim txtOrigen As TextBox = sender
        With frmTecladoNumerico
            .txtTexto.Text = txtOrigen.Text
            .txt = txtOrigen
            Select Case txtOrigen.Name
                Case "txtCp"
                    .gbDestino.Text = "C. Postal"
                Case "txtTelefono"
                    .gbDestino.Text = "Telefono 1"
                Case "txtTelefono2"
                    .gbDestino.Text = "Telefono 2"
                Case "txtFax"
                    .gbDestino.Text = "Fax"
            End Select

            ' Puts the caret after the existing text so typed digits append, for example at
            ' position 5 for "28001".
            .txtTexto.SelectionStart = .txtTexto.Text.Length
            .ShowDialog()
        End With
        SendKeys.Send("{TAB}")
    End Sub
#End Region

End Class
