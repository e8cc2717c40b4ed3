' Edits or creates one personnel row in rrhh_personal on bdEmpresaServer, keyed by the id held in
' lbId. cargardatos fills the boxes and the background colour from that row. gravar saves them
' back and closes the form. Clicking a box can open an on-screen keyboard, handing it the box
' itself. Delete only raises frmMensaje tagged "personal_eliminar"; eliminar marks the row as
' trashed rather than removing it.
Imports MySql.Data.MySqlClient

Public Class frmEditarPersonal
    Private Sub txttexto_Click(sender As Object, e As EventArgs) Handles txtNombre.Click
        ' When the global flag is off, the click does nothing and normal typing applies.
        If TECLADOALFABETICO = False Then Return

        Dim txt As TextBox = sender
        With frmTecladoAlfabetico
            .txtTexto.Text = txt.Text
            ' The keyboard form gets a reference to the clicked TextBox, not just its text, so it
            ' can target that box.
            .txt = txt
            Select Case txt.Name
                Case "txtNombre"
                    .gbDestino.Text = "Nombre"
            End Select
            .ShowDialog()
        End With

        ' Runs only after the modal keyboard closes, moving focus to the next control.
        SendKeys.Send("{TAB}")
    End Sub

    Private Sub txtTelefono_Click(sender As Object, e As EventArgs) Handles txtTelefono.Click
        If TECLADONUMERICO = False Then Return
        Dim txt As TextBox = sender

        With frmTecladoNumerico
            .txtTexto.Text = txt.Text
            .txt = txt
            Select Case txt.Name
                Case "txtTelefono"
                    .gbDestino.Text = "Telefono"
            End Select
            ' Puts the caret after the copied text, e.g. "555" gives SelectionStart 3.
            .txtTexto.SelectionStart = .txtTexto.Text.Length
            .ShowDialog()
        End With
        SendKeys.Send("{TAB}")
    End Sub

    Private Sub txtClave_click(sender As Object, e As EventArgs) Handles txtClave.Click
        If TECLADONUMERICO = False Then Return
        Dim txt As TextBox = sender

        With frmTecladoNumerico
            .txtTexto.Text = txt.Text
            .txt = txt
            Select Case txt.Name
                Case "txtClave"
                    .gbDestino.Text = "Clave"
            End Select
            .txtTexto.SelectionStart = .txtTexto.Text.Length

            .ShowDialog()
        End With
        SendKeys.Send("{TAB}")
    End Sub

    Sub cargardatos()
        ' Rows(0) needs a row with this id; an empty result throws instead of leaving the boxes
        ' blank.
        Dim dr As DataRow = consultar("SELECT * FROM rrhh_personal WHERE id=" & lbId.Text & "", bdEmpresaServer).Rows(0)

        txtNombre.Text = dr("nombre")
        txtTelefono.Text = dr("telefono")
        txtClave.Text = dr("clave")
        ' The colour is stored as the ARGB integer that gravar writes with ToArgb.
        Me.BackColor = Color.FromArgb(dr("color"))
    End Sub

    Private Sub btnAceptar_Click(sender As Object, e As EventArgs) Handles btnAceptar.Click
        gravar()
    End Sub

    Sub gravar()
        ' Only the name is required; phone and key may be saved empty.
        If txtNombre.Text = "" Then
            MsgBox("Es necesario que ponga la Nombre", vbInformation, "Aviso")
            txtNombre.Focus()
        Else
            ' An empty lbId means a new record, so INSERT; otherwise UPDATE that id. Both paths
            ' stamp modificacion with the current time.
            If lbId.Text <> "" Then
                execSql("UPDATE rrhh_personal SET  nombre='" & MySqlHelper.EscapeString(txtNombre.Text) & "', telefono='" & MySqlHelper.EscapeString(txtTelefono.Text) & "', clave='" & MySqlHelper.EscapeString(txtClave.Text) & "', color='" & Me.BackColor.ToArgb & "', modificacion='" & formatoFechaHoraDb(Date.Now) & "'  WHERE id=" & lbId.Text & "", bdEmpresaServer)
            Else
                execSql("INSERT INTO rrhh_personal (nombre, telefono, clave, color, modificacion) VALUES ('" & MySqlHelper.EscapeString(txtNombre.Text) & "', '" & MySqlHelper.EscapeString(txtTelefono.Text) & "', '" & MySqlHelper.EscapeString(txtClave.Text) & "', '" & Me.BackColor.ToArgb & "', '" & formatoFechaHoraDb(Date.Now) & "')", bdEmpresaServer)
            End If
            ' The form closes only after a save, never when the name check fails.
            enviarDatos()
        End If

    End Sub

    Sub enviarDatos()
        Dispose()
    End Sub

    Sub limpiar()
        txtNombre.Text = ""
        txtTelefono.Text = ""
        txtClave.Text = ""
    End Sub


    Private Sub btnCerrar_Click(sender As Object, e As EventArgs) Handles btnCerrar.Click
        Dispose()
    End Sub

    Private Sub btnColor_Click(sender As Object, e As EventArgs) Handles btnColor.Click
        If cdColor.ShowDialog = DialogResult.OK Then
            ' The chosen background colour is the value saved as the record's colour.
            Me.BackColor = cdColor.Color
        End If
    End Sub

    Private Sub btnEliminar_Click(sender As Object, e As EventArgs) Handles btnEliminar.Click
        With frmMensaje
            .lbMensaje.Text = "¿Esta seguro que quiere eliminar el personal seleccionado?"
            .pnSiNo.Visible = True
            .btnAceptar.Visible = False
            .lbDestino.Text = "personal_eliminar"
            .ShowDialog()
        End With
    End Sub

    Friend Sub eliminar()
        ' The row is kept with papelera set to True, not deleted.
        execSql("UPDATE rrhh_personal SET papelera=True, modificacion='" & formatoFechaHoraDb(Date.Now) & "' WHERE id=" & lbId.Text & "", bdEmpresaServer)
        Dispose()
    End Sub

    Private Sub txtNombre_TextChanged(sender As Object, e As EventArgs) Handles txtNombre.TextChanged

    End Sub
End Class
