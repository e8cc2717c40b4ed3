' Lets the company-editing form keep its bank accounts (lvCuentas) and business premises (lvLocal)
' as in-memory list rows, then writes everything to the empresas, cuentasbancarias and
' empresa_locales tables when the user accepts. Column 0 of each row holds the database id, so
' rows without it are new. Deleting only blanks a row's other columns, and at save time a row with
' an id but a blank column 1 becomes a DELETE. The accounts panel is driven by lbAccionCuentas
' ("nueva" or "modificar"), which modificarCuenta sets and gravarCuenta reads. Premises are edited
' in frmEditarLocalEmpresa, opened modally with its lbAccion set the same way. SQL is built by
' string concatenation, with text values passed through sqlTexto.
Imports System.IO
Imports MySql.Data.MySqlClient

Partial Public Class frmEditarEmpresa
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Commits the account panel into lvCuentas, either appending a row or overwriting the selected
    ''' one depending on lbAccionCuentas; any other value writes nothing, and cancelarCuenta runs in
    ''' every case.
    ''' </summary>
    Public Sub gravarCuenta()
        Select Case lbAccionCuentas.Text

            Case "nueva"
                ' Only one account may be preferred, so checking the box first resets column 4 of
                ' every existing row to "false" before the new value is written.
                If cbPreferente.Checked = True Then
                    For i = 0 To lvCuentas.Items.Count - 1
                        lvCuentas.Items(i).SubItems(4).Text = "false"
                    Next
                End If
                With lvCuentas
                    ' The new row's column 0 stays empty, which is what makes btnAceptar_Click
                    ' INSERT it rather than UPDATE it.
                    .Items.Add("")
                    ' Six 4-character groups joined by single spaces, e.g. "XX00 1111 2222 3333
                    ' 4444 5555" (29 chars); modificarCuenta reads them back at fixed offsets, so
                    ' this layout must not change.
                    .Items(.Items.Count - 1).SubItems.Add(txtCcc1.Text & " " & txtCcc2.Text & " " & txtCcc3.Text & " " & txtCcc4.Text & " " & txtCcc5.Text & " " & txtCcc6.Text)
                    .Items(.Items.Count - 1).SubItems.Add(txtSufijo.Text)
                    .Items(.Items.Count - 1).SubItems.Add(txtNombreBanco.Text)
                    ' The Boolean becomes the text "True" or "False", and that text is later
                    ' written unquoted into SQL as the pordefecto value.
                    .Items(.Items.Count - 1).SubItems.Add(cbPreferente.Checked)
                End With

            Case "modificar"
                If cbPreferente.Checked = True Then
                    For i = 0 To lvCuentas.Items.Count - 1
                        lvCuentas.Items(i).SubItems(4).Text = "false"
                    Next
                End If
                With lvCuentas
                    .Items(.SelectedIndices(0)).SubItems(1).Text = txtCcc1.Text & " " & txtCcc2.Text & " " & txtCcc3.Text & " " & txtCcc4.Text & " " & txtCcc5.Text & " " & txtCcc6.Text
                    .Items(.SelectedIndices(0)).SubItems(2).Text = txtSufijo.Text
                    .Items(.SelectedIndices(0)).SubItems(3).Text = txtNombreBanco.Text
                    ' Works on the first selected item only, so a row must still be selected;
                    ' lvCuentas is disabled while the panel is open, which keeps the selection
                    ' from changing.
                    .Items(.SelectedIndices(0)).SubItems(4).Text = cbPreferente.Checked
                End With

        End Select
        cancelarCuenta()
    End Sub
    ''' <summary>
    ''' Blanks columns 1 to 4 instead of removing the item so that column 0 (the id) survives and
    ''' the save can issue a DELETE for it; a blanked row that never had an id is simply skipped.
    ''' </summary>
    Private Sub btnEliminarCuenta_Click(sender As Object, e As EventArgs) Handles btnEliminarCuenta.Click
        With lvCuentas
            .Items(.SelectedIndices(0)).SubItems(1).Text = ""
            .Items(.SelectedIndices(0)).SubItems(2).Text = ""
            .Items(.SelectedIndices(0)).SubItems(3).Text = ""
            .Items(.SelectedIndices(0)).SubItems(4).Text = ""
        End With
    End Sub

    Private Sub btnModificarCuenta_Click(sender As Object, e As EventArgs) Handles btnModificarCuenta.Click
        modificarCuenta()
    End Sub
    ''' <summary>
    ''' Opens the account panel over the list for the selected row and loads its values into the
    ''' inputs; it needs a selected item or SelectedIndices(0) throws.
    ''' </summary>
    Sub modificarCuenta()
        pnEditarBanco.Visible = True
        pnEditarBanco.Top = 0
        lvCuentas.Enabled = False
        With lvCuentas
            lbAccionCuentas.Text = "modificar"

            ' Offsets 1, 6, 11, 16, 21, 26 step by 5 (4 characters plus one space), matching the
            ' text built in gravarCuenta; e.g. "XX00 1111 …" gives txtCcc1 = "XX00" and txtCcc2 =
            ' "1111".
            txtCcc1.Text = Mid(.Items(.SelectedIndices(0)).SubItems(1).Text, 1, 4)
            txtCcc2.Text = Mid(.Items(.SelectedIndices(0)).SubItems(1).Text, 6, 4)
            txtCcc3.Text = Mid(.Items(.SelectedIndices(0)).SubItems(1).Text, 11, 4)
            txtCcc4.Text = Mid(.Items(.SelectedIndices(0)).SubItems(1).Text, 16, 4)
            txtCcc5.Text = Mid(.Items(.SelectedIndices(0)).SubItems(1).Text, 21, 4)
            txtCcc6.Text = Mid(.Items(.SelectedIndices(0)).SubItems(1).Text, 26, 4)
            txtSufijo.Text = .Items(.SelectedIndices(0)).SubItems(2).Text
            txtNombreBanco.Text = .Items(.SelectedIndices(0)).SubItems(3).Text
            ' If this account is already the preferred one, the checkbox is hidden so it cannot be
            ' unchecked; the preference can only move by checking it on another account, which
            ' keeps exactly one preferred.
            If .Items(.SelectedIndices(0)).SubItems(4).Text = "True" Then
                cbPreferente.Visible = False
                ' The string "True" or "False"/"false" is converted implicitly to the Boolean
                ' Checked value.
                cbPreferente.Checked = .Items(.SelectedIndices(0)).SubItems(4).Text
            Else
                cbPreferente.Visible = True
                cbPreferente.Checked = .Items(.SelectedIndices(0)).SubItems(4).Text
            End If
        End With
    End Sub

    Private Sub lvCuentas_DoubleClick(sender As Object, e As EventArgs) Handles lvCuentas.DoubleClick
        modificarCuenta()
    End Sub

    ''' <summary>
    ''' Any of the six account boxes opens the numeric keypad on the 20-character account part
    ''' (groups 2 to 6), then splits the result back into boxes and recomputes group 1 from it.
    ''' </summary>
    Private Sub txtIban_Click(sender As Object, e As EventArgs) Handles txtCcc6.Click, txtCcc1.Click, txtCcc5.Click, txtCcc2.Click, txtCcc3.Click, txtCcc4.Click
        ' A throwaway TextBox is handed to the keypad as its target, and its text is read back
        ' after the modal dialog closes.
        Dim tb As New TextBox
        With frmTecladoNumerico
            .gbDestino.Text = "IBAN"
            .txtTexto.Text = txtCcc2.Text & txtCcc3.Text & txtCcc4.Text & txtCcc5.Text & txtCcc6.Text
            .txt = tb
            .txtTexto.SelectionStart = .txtTexto.Text.Length
            .ShowDialog()
        End With
        ' An empty result leaves every box as it was.
        If Not tb.Text = "" Then
            ' Spaces are removed so the 4-character slices start at positions 1, 5, 9, 13, 17;
            ' e.g. "1111 2222 3333 4444 5555" becomes "11112222333344445555".
            Dim s As String = tb.Text.ToString.Replace(" ", "")

            txtCcc2.Text = Mid(s, 1, 4)
            txtCcc3.Text = Mid(s, 5, 4)
            txtCcc4.Text = Mid(s, 9, 4)
            txtCcc5.Text = Mid(s, 13, 4)
            txtCcc6.Text = Mid(s, 17, 4)

            ' Group 1 is replaced by the value ibanCcc returns for the old group 1 and the 20
            ' characters now in groups 2 to 6.
            txtCcc1.Text = ibanCcc(txtCcc1.Text, txtCcc2.Text & txtCcc3.Text & txtCcc4.Text & txtCcc5.Text & txtCcc6.Text)
            ' The bank name is cleared first, so if the lookup finds no row (Rows(0) throws) or
            ' fails in any other way, the exception is swallowed and the field stays blank.
            txtNombreBanco.Text = ""
            Try
                ' The first four characters of the account (txtCcc2) are looked up in
                ' bancos.codigo.
                txtNombreBanco.Text = consultar("SELECT * FROM bancos WHERE codigo='" & sqlTexto(Trim(txtCcc2.Text)) & "'", bdComunServer).Rows(0).Item("banco")
            Catch ex As Exception
            End Try
        End If
    End Sub

    Private Sub btnAñadirReparto_Click(sender As Object, e As EventArgs) Handles btnAñadirReparto.Click
        ' Without a CIF the button does nothing.
        If txtCif.Text = "" Then

        Else
            With frmEditarLocalEmpresa
                .lbAccion.Text = "nueva"
                ' The lists are loaded before the country text is set; new premises default to
                ' "ESPAÑA".
                .cargarVias()
                .cargarPaises()
                .txtpais.Text = "ESPAÑA"
                .ShowDialog()
            End With
        End If
    End Sub

    Private Sub btnModificarReparto_Click(sender As Object, e As EventArgs) Handles btnModificarReparto.Click
        modificarLocal()
    End Sub
    ''' <summary>
    ''' Loads the selected lvLocal row into the premises form in "modificar" mode; column 2 is not
    ''' read here and not written by any of the save statements.
    ''' </summary>
    Private Sub modificarLocal()
        Dim fila As Integer = lvLocal.SelectedIndices(0)
        With frmEditarLocalEmpresa
            .lbAccion.Text = "modificar"
            .cargarVias()
            .cargarPaises()
            .txtNombreComercial.Text = lvLocal.Items(fila).SubItems(1).Text
            .txtVia.Text = lvLocal.Items(fila).SubItems(3).Text
            .txtDireccion.Text = lvLocal.Items(fila).SubItems(4).Text
            .txtNumero.Text = lvLocal.Items(fila).SubItems(5).Text
            .txtEsc.Text = lvLocal.Items(fila).SubItems(6).Text
            .txtPiso.Text = lvLocal.Items(fila).SubItems(7).Text
            .txtPuerta.Text = lvLocal.Items(fila).SubItems(8).Text
            .txtCp.Text = lvLocal.Items(fila).SubItems(9).Text
            .txtMunicipio.Text = lvLocal.Items(fila).SubItems(10).Text
            .txtProvincia.Text = lvLocal.Items(fila).SubItems(11).Text
            .txtpais.Text = lvLocal.Items(fila).SubItems(12).Text
            .txtTelefono.Text = lvLocal.Items(fila).SubItems(13).Text
            .txtTelefono2.Text = lvLocal.Items(fila).SubItems(14).Text
            .txtFax.Text = lvLocal.Items(fila).SubItems(15).Text
            .txtEmail.Text = lvLocal.Items(fila).SubItems(16).Text
            .ShowDialog()
        End With
    End Sub

    Private Sub btnEliminarReparto_Click(sender As Object, e As EventArgs) Handles btnEliminarReparto.Click
        ' Asks for confirmation, then blanks columns 1 to 16 but keeps column 0, so on save a row
        ' with an id becomes a DELETE and one without an id is skipped.
        If MsgBox("Seguro que quieres eliminar el local seleccionado", vbYesNo + vbInformation, "Aviso") = vbYes Then
            Dim fila As Integer = lvLocal.SelectedIndices(0)
            With lvLocal
                .Items(fila).SubItems(1).Text = ""
                .Items(fila).SubItems(2).Text = ""
                .Items(fila).SubItems(3).Text = ""
                .Items(fila).SubItems(4).Text = ""
                .Items(fila).SubItems(5).Text = ""
                .Items(fila).SubItems(6).Text = ""
                .Items(fila).SubItems(7).Text = ""
                .Items(fila).SubItems(8).Text = ""
                .Items(fila).SubItems(9).Text = ""
                .Items(fila).SubItems(10).Text = ""
                .Items(fila).SubItems(11).Text = ""
                .Items(fila).SubItems(12).Text = ""
                .Items(fila).SubItems(13).Text = ""
                .Items(fila).SubItems(14).Text = ""
                .Items(fila).SubItems(15).Text = ""
                .Items(fila).SubItems(16).Text = ""
            End With
        End If
    End Sub

    ''' <summary>
    ''' Escapes the text so it can sit inside a single-quoted SQL literal, which is why every call
    ''' is wrapped in quotes; unquoted values such as ids and Booleans do not pass through it.
    ''' </summary>
    Private Function sqlTexto(texto As String) As String
        Return MySqlHelper.EscapeString(texto)
    End Function

    ''' <summary>
    ''' Validates CIF and name, then either creates the company with its accounts and premises (when
    ''' empresas is empty) or updates it and syncs the child rows, calls guardarDatos and disposes
    ''' the form.
    ''' </summary>
    Private Sub btnAceptar_Click(sender As Object, e As EventArgs) Handles btnAceptar.Click
        If txtCif.Text = "" Then
            MsgBox("Es necesario que ponga el C.I.F.", vbInformation, "Aviso")
            txtCif.Focus()
            Exit Sub
        End If
        If txtNombre.Text = "" Then
            MsgBox("Es necesario que ponga el Nombre", vbInformation, "Aviso")
            txtNombre.Focus()
            Exit Sub
        End If

        ' A blank registry date is replaced with a fixed default so formatoFechaDb always gets a
        ' value.
        If txtFechaRegistro.Text = "" Then txtFechaRegistro.Text = "2000/01/01"
        Dim dt As DataTable = consultar("SELECT * FROM empresas", bdComunServer)
        ' The unquoted word Null goes into the SQL as a real NULL; any other value is wrapped in
        ' quotes.
        Dim vFecha As String = "Null"
        If txtFechaVerifactu.Text <> "" Then vFecha = "'" & formatoFechaDb(txtFechaVerifactu.Text) & "'"
        ' The table is expected to hold a single company; the row count alone chooses between the
        ' INSERT and UPDATE paths.
        If dt.Rows.Count = 0 Then

            execSql("INSERT INTO empresas " &
                "(nombrecomercial, nombre, apellido1, apellido2, via, direccion, numero, escalera, piso, puerta, codigopostal, poblacion, provincia, pais, cif, telefono,telefono2, fax, " &
                " email, iva, recargo, provinciaregistro, tomo, libro, seccion, folio, hoja, inscripcion, fecharegistro, emailservidor, " &
                "emailservidorImap, emailclave, emailSsl, rgseaa, lectorCodigos, fechaVerifactu)" &
                "VALUES (" &
                "'" & sqlTexto(txtNombreComercial.Text) & "'," &
                "'" & sqlTexto(txtNombre.Text) & "', '" & sqlTexto(txtApellido1.Text) & "', '" & sqlTexto(txtApellido2.Text) & "', '" & sqlTexto(txtVia.Text) & "', '" & sqlTexto(txtDireccion.Text) & "', '" & sqlTexto(txtNumero.Text) & "', '" &
                sqlTexto(txtEsc.Text) & "', '" & sqlTexto(txtPiso.Text) & "', '" & sqlTexto(txtPuerta.Text) & "', '" & sqlTexto(txtCp.Text) & "', '" & sqlTexto(txtMunicipio.Text) & "', '" & sqlTexto(txtProvincia.Text) & "', '" &
                sqlTexto(txtPais.Text) & "', '" & sqlTexto(txtCif.Text) & "', '" & sqlTexto(txtTelefono.Text) & "', '" & sqlTexto(txtTelefono2.Text) & "', '" & sqlTexto(txtFax.Text) & "','" & sqlTexto(txtEmail.Text) & "', '" &
                sqlTexto(txtTipoIva.Text) & "', " & cbRecargo.Checked & ", '" & sqlTexto(txtProvinciaRegistro.Text) & "' , '" & sqlTexto(txtTomoRegistro.Text) & "' , '" & sqlTexto(txtLibroRegistro.Text) & "' , '" &
                sqlTexto(txtSeccionRegistro.Text) & "' , '" & sqlTexto(txtFolioRegistro.Text) & "' , '" & sqlTexto(txtHojaRegistro.Text) & "' , '" & sqlTexto(txtInscripcionRegistro.Text) & "' , '" & formatoFechaDb(txtFechaRegistro.Text) & "', '" &
                sqlTexto(txtEmailServidor.Text) & "', '" & sqlTexto(txtEmailServidorImap.Text) & "', '" & sqlTexto(txtEmailContraseña.Text) & "', " & cbCertificadoSsl.Checked & ", '" & sqlTexto(txtRgseaa.Text) &
                "', '" & sqlTexto(txtLectorCodigos.Text) &
                "', " & vFecha & "" &
                ")", bdComunServer)

            ' The new company's id is taken as MAX(id) right after the insert and used as the
            ' foreign key for every child row below.
            lbid.Text = consultar("SELECT Max(empresas.id) AS MaxDeid FROM empresas", bdComunServer).Rows(0).Item(0)

            ' The company is new, so every non-blank account is inserted and column 0 is ignored;
            ' spaces are stripped from the account number and column 4's "True"/"False" text goes
            ' in unquoted.
            For i = 0 To lvCuentas.Items.Count - 1
                If Not lvCuentas.Items(i).SubItems(1).Text = "" Then
                    execSql("INSERT INTO cuentasbancarias " &
                                "(idempresa, cuentabanco, sufijo, pordefecto) " &
                            "VALUES (" & lbid.Text & ", '" & sqlTexto(lvCuentas.Items(i).SubItems(1).Text.Replace(" ", "")) &
                            "', '" & sqlTexto(lvCuentas.Items(i).SubItems(2).Text) & "', " & lvCuentas.Items(i).SubItems(4).Text & ")", bdComunServer)
                End If
            Next
            ' Every lvLocal row is inserted with no filter on blank rows, mapping columns 1 and 3
            ' to 16 onto the table's columns in order.
            With lvLocal
                For i = 0 To .Items.Count - 1
                    execSql("INSERT INTO empresa_locales " &
                            "(idempresa, nombrecomercial, via, direccion, numero, escalera, piso, puerta, codigopostal, poblacion, Provincia, Pais, telefono, telefono2, fax, email) " &
                            "VALUES (" & lbid.Text & ", " &
                            "'" & sqlTexto(.Items(i).SubItems(1).Text) & "', " &
                            "'" & sqlTexto(.Items(i).SubItems(3).Text) & "', " &
                            "'" & sqlTexto(.Items(i).SubItems(4).Text) & "', " &
                            "'" & sqlTexto(.Items(i).SubItems(5).Text) & "', " &
                            "'" & sqlTexto(.Items(i).SubItems(6).Text) & "'," &
                            "'" & sqlTexto(.Items(i).SubItems(7).Text) & "', " &
                            "'" & sqlTexto(.Items(i).SubItems(8).Text) & "', " &
                            "'" & sqlTexto(.Items(i).SubItems(9).Text) & "', " &
                            "'" & sqlTexto(.Items(i).SubItems(10).Text) & "', " &
                            "'" & sqlTexto(.Items(i).SubItems(11).Text) & "'," &
                            "'" & sqlTexto(.Items(i).SubItems(12).Text) & "', " &
                            "'" & sqlTexto(.Items(i).SubItems(13).Text) & "', " &
                            "'" & sqlTexto(.Items(i).SubItems(14).Text) & "', " &
                            "'" & sqlTexto(.Items(i).SubItems(15).Text) & "', " &
                            "'" & sqlTexto(.Items(i).SubItems(16).Text) & "')", bdComunServer)
                Next
            End With
            ' The name passed is "gtd_emp" followed by the id, e.g. "gtd_emp3" for id 3.
            actualizaBaseEmpresaServer("gtd_emp" & lbid.Text)
        Else
            ' Takes the id from the first column of the first row; the UPDATE below has no WHERE
            ' clause, so it is applied to every row in empresas.
            lbid.Text = consultar("SELECT * FROM empresas", bdComunServer).Rows(0).Item(0)
            execSql("UPDATE empresas " &
                    "SET nombrecomercial='" & sqlTexto(txtNombreComercial.Text) & "', nombre='" & sqlTexto(txtNombre.Text) &
                    "',  apellido1='" & sqlTexto(txtApellido1.Text) & "', apellido2='" & sqlTexto(txtApellido2.Text) & "', via='" & sqlTexto(txtVia.Text) &
                    "', direccion='" & sqlTexto(txtDireccion.Text) & "', numero='" & sqlTexto(txtNumero.Text) & "', escalera='" & sqlTexto(txtEsc.Text) & "', piso='" & sqlTexto(txtPiso.Text) & "', puerta='" & sqlTexto(txtPuerta.Text) &
                    "', codigopostal='" & sqlTexto(txtCp.Text) & "', poblacion='" & sqlTexto(txtMunicipio.Text) & "', provincia= '" & sqlTexto(txtProvincia.Text) & "', pais='" & sqlTexto(txtPais.Text) &
                    "', cif='" & sqlTexto(txtCif.Text) & "', telefono='" & sqlTexto(txtTelefono.Text) & "',telefono2='" & sqlTexto(txtTelefono2.Text) & "', fax='" & sqlTexto(txtFax.Text) &
                    "',  email='" & sqlTexto(txtEmail.Text) & "', iva='" & sqlTexto(txtTipoIva.Text) & "', recargo=" & cbRecargo.Checked & ", provinciaregistro='" & sqlTexto(txtProvinciaRegistro.Text) &
                    "', tomo='" & sqlTexto(txtTomoRegistro.Text) & "', libro='" & sqlTexto(txtLibroRegistro.Text) & "', seccion='" & sqlTexto(txtSeccionRegistro.Text) & "', folio='" & sqlTexto(txtFolioRegistro.Text) &
                    "', hoja='" & sqlTexto(txtHojaRegistro.Text) & "', inscripcion='" & sqlTexto(txtInscripcionRegistro.Text) & "', fecharegistro='" & formatoFechaDb(txtFechaRegistro.Text) &
                    "', emailservidor= '" & sqlTexto(txtEmailServidor.Text) & "', emailservidorImap='" & sqlTexto(txtEmailServidorImap.Text) & "', emailclave= '" & sqlTexto(txtEmailContraseña.Text) &
                    "', emailSsl=" & cbCertificadoSsl.Checked & ", rgseaa='" & sqlTexto(txtRgseaa.Text) & "', lectorCodigos='" & sqlTexto(txtLectorCodigos.Text) & "', fechaVerifactu=" & vFecha & "", bdComunServer)

            ' Account sync by case: no id with data means INSERT; id with data means UPDATE by id;
            ' id with blank data means DELETE; no id and blank means nothing, as the account was
            ' added and removed before saving.
            For i = 0 To lvCuentas.Items.Count - 1
                If lvCuentas.Items(i).SubItems(0).Text = "" And Not lvCuentas.Items(i).SubItems(1).Text = "" Then
                    execSql("INSERT INTO cuentasbancarias " &
                                "(idempresa, cuentabanco, sufijo, pordefecto) " &
                            "VALUES (" & lbid.Text & ", '" & sqlTexto(lvCuentas.Items(i).SubItems(1).Text.Replace(" ", "")) &
                            "', '" & sqlTexto(lvCuentas.Items(i).SubItems(2).Text) & "', " & lvCuentas.Items(i).SubItems(4).Text & " )", bdComunServer)
                End If
                If Not lvCuentas.Items(i).SubItems(0).Text = "" Then
                    If Not lvCuentas.Items(i).SubItems(1).Text = "" Then
                        execSql("UPDATE cuentasbancarias " &
                                "SET cuentabanco='" & sqlTexto(lvCuentas.Items(i).SubItems(1).Text.Replace(" ", "")) & "', sufijo='" & sqlTexto(lvCuentas.Items(i).SubItems(2).Text) & "', pordefecto=" &
                                lvCuentas.Items(i).SubItems(4).Text & " WHERE  id=" & lvCuentas.Items(i).SubItems(0).Text & "", bdComunServer)
                    Else
                        execSql("DELETE FROM cuentasbancarias WHERE  id=" & lvCuentas.Items(i).SubItems(0).Text & "", bdComunServer)
                    End If
                End If
            Next
            ' Premises follow the same four cases as accounts, keyed on column 0 (id) and column 1
            ' (trade name).
            With lvLocal
                For i = 0 To .Items.Count - 1
                    If .Items(i).SubItems(0).Text = "" And Not .Items(i).SubItems(1).Text = "" Then

                        execSql("INSERT INTO empresa_locales " &
                                "(idempresa, nombrecomercial, via, direccion, numero, escalera, piso, puerta, codigopostal, poblacion, Provincia, Pais, telefono, telefono2, fax, email) " &
                                "VALUES (" & lbid.Text & ", " &
                                "'" & sqlTexto(.Items(i).SubItems(1).Text) & "', " &
                                "'" & sqlTexto(.Items(i).SubItems(3).Text) & "', " &
                                "'" & sqlTexto(.Items(i).SubItems(4).Text) & "', " &
                                "'" & sqlTexto(.Items(i).SubItems(5).Text) & "', " &
                                "'" & sqlTexto(.Items(i).SubItems(6).Text) & "'," &
                                "'" & sqlTexto(.Items(i).SubItems(7).Text) & "', " &
                                "'" & sqlTexto(.Items(i).SubItems(8).Text) & "', " &
                                "'" & sqlTexto(.Items(i).SubItems(9).Text) & "', " &
                                "'" & sqlTexto(.Items(i).SubItems(10).Text) & "', " &
                                "'" & sqlTexto(.Items(i).SubItems(11).Text) & "'," &
                                "'" & sqlTexto(.Items(i).SubItems(12).Text) & "', " &
                                "'" & sqlTexto(.Items(i).SubItems(13).Text) & "', " &
                                "'" & sqlTexto(.Items(i).SubItems(14).Text) & "', " &
                                "'" & sqlTexto(.Items(i).SubItems(15).Text) & "', " &
                                "'" & sqlTexto(.Items(i).SubItems(16).Text) & "')", bdComunServer)
                    End If
                    If Not .Items(i).SubItems(0).Text = "" Then
                        If Not .Items(i).SubItems(1).Text = "" Then

                            execSql("UPDATE empresa_locales " &
                                    "SET nombrecomercial='" & sqlTexto(.Items(i).SubItems(1).Text) &
                                    "',  via='" & sqlTexto(.Items(i).SubItems(3).Text) &
                                    "', direccion='" & sqlTexto(.Items(i).SubItems(4).Text) &
                                    "', numero='" & sqlTexto(.Items(i).SubItems(5).Text) &
                                    "', escalera='" & sqlTexto(.Items(i).SubItems(6).Text) &
                                    "', piso='" & sqlTexto(.Items(i).SubItems(7).Text) &
                                    "', puerta= '" & sqlTexto(.Items(i).SubItems(8).Text) &
                                    "', codigopostal='" & sqlTexto(.Items(i).SubItems(9).Text) &
                                    "', poblacion='" & sqlTexto(.Items(i).SubItems(10).Text) &
                                    "', Provincia ='" & sqlTexto(.Items(i).SubItems(11).Text) &
                                    "', Pais='" & sqlTexto(.Items(i).SubItems(12).Text) &
                                    "', telefono= '" & sqlTexto(.Items(i).SubItems(13).Text) &
                                    "', telefono2= '" & sqlTexto(.Items(i).SubItems(14).Text) &
                                    "', fax= '" & sqlTexto(.Items(i).SubItems(15).Text) &
                                    "', email='" & sqlTexto(.Items(i).SubItems(16).Text) &
                                    "' WHERE  id=" & .Items(i).SubItems(0).Text & "", bdComunServer)
                        Else
                            execSql("DELETE FROM empresa_locales WHERE  id=" & .Items(i).SubItems(0).Text & "", bdComunServer)
                        End If
                    End If
                Next
            End With

            ' When a logo path was chosen, it is copied as logo.jpg into an "emp_<id>" folder
            ' beside the executable, and the folder is created first if needed.
            If Not lbRutaLogo.Text = "" Then
                If Not Directory.Exists(My.Application.Info.DirectoryPath & "\emp_" & lbid.Text) Then
                    MkDir(My.Application.Info.DirectoryPath & "\emp_" & lbid.Text)
                End If
                FileCopy(lbRutaLogo.Text, My.Application.Info.DirectoryPath & "\emp_" & lbid.Text & "\logo.jpg")

            End If

        End If


        ' Runs on both the create and update paths with the current form values, before the form
        ' is disposed.
        guardarDatos(txtNombre.Text, txtApellido1.Text, txtApellido2.Text, txtVia.Text, txtDireccion.Text, txtNumero.Text, txtEsc.Text, txtPiso.Text, txtPuerta.Text,
                     txtCp.Text, txtMunicipio.Text, txtProvincia.Text, txtPais.Text, txtCif.Text, txtTelefono.Text, txtTelefono2.Text, txtFax.Text, txtEmail.Text)


        ' Disposing closes and releases the form, so the same instance cannot be shown again
        ' afterwards.
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' Fills an empty trade name from the name and surnames; Trim removes only outer spaces, so
    ''' "A", "", "" gives "A", while "A", "", "C" keeps the double space as "A  C".
    ''' </summary>
    Private Sub txtNombreComercial_GotFocus(sender As Object, e As EventArgs) Handles txtNombreComercial.GotFocus
        If txtNombreComercial.Text = "" Then
            txtNombreComercial.Text = (txtNombre.Text & " " & txtApellido1.Text & " " & txtApellido2.Text).Trim()
        End If
    End Sub

    ''' <summary>
    ''' Shows the import dialog modally and disposes this form once it closes, whatever happened in
    ''' it.
    ''' </summary>
    Private Sub btnImportarDatosTaberdic_Click(sender As Object, e As EventArgs) Handles btnImportarDatosTaberdic.Click

        With frmImportarTaberdic
            .ShowDialog()
        End With
        Me.Dispose()
    End Sub

    Private Sub btnConfigurarGmail_Click(sender As Object, e As EventArgs) Handles btnConfigurarGmail.Click
        ' Opens the account's app-password page in the default browser.
        Process.Start("https://myaccount.google.com/apppasswords")

    End Sub

    ''' <summary>
    ''' Toggles masking of the mail password box.
    ''' </summary>
    Private Sub btnVerContraseñaEmail_Click(sender As Object, e As EventArgs) Handles btnVerContraseñaEmail.Click
        If txtEmailContraseña.PasswordChar = "*" Then
            txtEmailContraseña.PasswordChar = ""
        Else
            txtEmailContraseña.PasswordChar = "*"
        End If
    End Sub

    ''' <summary>
    ''' The Gmail helper button shows only when the server text is exactly "smtp.gmail.com",
    ''' compared case-sensitively with no trimming.
    ''' </summary>
    Private Sub txtEmailServidor_LostFocus(sender As Object, e As EventArgs) Handles txtEmailServidor.LostFocus
        If txtEmailServidor.Text = "smtp.gmail.com" Then
            btnConfigurarGmail.Visible = True
        Else
            btnConfigurarGmail.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Does nothing unless the global TECLADONUMERICO is on; here the keypad targets the date box
    ''' itself rather than a temporary TextBox.
    ''' </summary>
    Private Sub txtFechaVerifactu_Click(sender As Object, e As EventArgs) Handles txtFechaVerifactu.Click
        If Not TECLADONUMERICO = True Then Exit Sub
        Dim tb As TextBox = sender
        With frmTecladoNumerico
            .txtTexto.Text = tb.Text
            .txt = tb
            .gbDestino.Text = "Fecha Verifactu"
            .txtTexto.SelectionStart = .txtTexto.Text.Length
            .ShowDialog()
        End With
        ' Moving focus with TAB raises LostFocus, so the date just typed gets reformatted right
        ' away.
        SendKeys.Send("{TAB}")
    End Sub

    Private Sub txtFechaVerifactu_LostFocus(sender As Object, e As EventArgs) Handles txtFechaVerifactu.LostFocus
        ' Normalises the typed date through formatoCortoFecha, passing the current year as the
        ' second argument.
        txtFechaVerifactu.Text = formatoCortoFecha(txtFechaVerifactu.Text, Now.Year)
    End Sub
End Class
