''' <summary>
''' Edits one customer: identity and address fields, payment terms, an account split over six
''' four-character boxes, and delivery addresses listed in lvReparto. An empty lbid marks a new
''' customer: leaving the CIF box runs buscarDato to reject duplicates and prefill from datos, and
''' address TextChanged events copy the main address into row 0 of the list through
''' añadirPrimerReparto. For an existing customer, lbid must be set before cargarcliente loads the
''' form. gravarCliente validates, writes ing_clientes, reconciles the list rows with
''' ing_clientes_locales, calls guardarDatos and disposes the form. Clicks open shared on-screen
''' keyboards when their flags are set.
''' </summary>
Public Class frmEditarCliente
    ''' <summary>
    ''' Routes a click on any of these text fields to the shared alphabetic keyboard form. It passes
    ''' both the current text and the TextBox itself as .txt, so the keyboard form has the box to
    ''' write back to, and it sets a caption naming the field.
    ''' </summary>
    Private Sub txt_texto(sender As Object, e As EventArgs) Handles txtProvincia.Click, txtPuerta.Click, txtPais.Click, txtNumero.Click, txtNombre.Click, txtMunicipio.Click, txtApellido2.Click, txtApellido1.Click, txtDireccion.Click, txtEsc.Click, txtPiso.Click, txtVia.Click, txtCif.Click, txtNombreComercial.Click, txtEmail.Click

        ' With the flag off the click does nothing, and the box is edited normally.
        If TECLADOALFABETICO = False Then Exit Sub

        Dim txt As TextBox
        ' The cast is implicit; every control in the Handles list is a TextBox.
        txt = sender
        With frmTecladoAlfabetico
            .txtTexto.Text = txt.Text
            .txt = txt
            ' The caption is chosen by the control's Name. A name not listed here leaves the
            ' caption as the previous call set it on the shared form.
            Select Case txt.Name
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
                ' Only the email field shows the @ key and turns capitals off. Other fields leave
                ' those two settings as the shared form last had them.
                Case "txtEmail"
                    .gbDestino.Text = "Email"
                    .btnArroba.Visible = True
                    .mayusculas = False
                    .btnMayus.BackColor = SystemColors.Control
            End Select
            ' ShowDialog blocks until the keyboard form closes, and only then does focus move on.
            .ShowDialog()
        End With
        ' Sending Tab moves focus to the next control in tab order. Leaving the box also raises
        ' its LostFocus, which for txtCif runs the CIF normalisation and lookup.
        SendKeys.Send("{TAB}")
    End Sub

    ''' <summary>
    ''' Same pattern as txt_texto for the postcode, phone and fax fields, using the numeric keyboard
    ''' and its TECLADONUMERICO flag.
    ''' </summary>
    Private Sub txtNumero_Click(sender As Object, e As EventArgs) Handles txtTelefono2.Click, txtTelefono.Click, txtFax.Click, txtCp.Click

        If TECLADONUMERICO = False Then Exit Sub

        Dim txt As TextBox
        txt = sender
        With frmTecladoNumerico
            .txtTexto.Text = txt.Text
            .txt = txt
            Select Case txt.Name
                Case "txtCp"
                    .gbDestino.Text = "C. Postal"
                Case "txtTelefono"
                    .gbDestino.Text = "Telefono 1"
                Case "txtTelefono2"
                    .gbDestino.Text = "Telefono 2"
                Case "txtFax"
                    .gbDestino.Text = "Fax"
            End Select
            ' Puts the caret after the existing text, so typed digits are appended rather than
            ' inserted at the start.
            .txtTexto.SelectionStart = .txtTexto.Text.Length
            .ShowDialog()
        End With
        SendKeys.Send("{TAB}")
    End Sub

    ''' <summary>
    ''' Leaving the CIF box replaces its text with the result of letraCif, then runs the duplicate
    ''' check and prefill.
    ''' </summary>
    Private Sub txtCif_LostFocus(sender As Object, e As EventArgs) Handles txtCif.LostFocus

        txtCif.Text = letraCif(txtCif.Text)
        buscarDato()

    End Sub

    ''' <summary>
    ''' Only a new customer (empty lbid) is checked and prefilled. The layout switch at the end runs
    ''' for new and existing customers alike whenever a CIF is present.
    ''' </summary>
    Public Sub buscarDato()

        Dim fila As DataRow

        If lbid.Text = "" Then

            ' A non-zero Rows.Count converts to True, so any ing_clientes row with exactly this
            ' CIF counts as a duplicate.
            If consultar("SELECT * FROM ing_clientes WHERE cif='" & textoSql(txtCif.Text) & "'", bdEmpresaServer).Rows.Count Then
                MsgBox("Ya existe un cliente con este mismo CIF", vbExclamation, "CIF duplicado")
                ' Clearing the CIF makes the layout block below skip, and the focus returns so
                ' another CIF must be entered.
                txtCif.Text = ""
                txtCif.Focus()
            Else
                Try
                    ' Rows(0) throws when datos has no row for the CIF, and the Items are assigned
                    ' without ToString, so a NULL column also throws. The empty Catch swallows
                    ' both, and fields assigned before the failure keep their new values.
                    fila = consultar("SELECT * FROM datos WHERE cif='" & textoSql(txtCif.Text) & "'", bdComunServer).Rows(0)
                    txtNombre.Text = fila.Item("nombre")
                    txtApellido1.Text = fila.Item("apellido1")
                    txtApellido2.Text = fila.Item("apellido2")
                    txtVia.Text = fila.Item("via")
                    ' Address, phone and email assignments fire those boxes' TextChanged handlers,
                    ' so row 0 of the delivery list is refreshed as each value arrives. txtVia has
                    ' no such handler, but the later refreshes pick up its value.
                    txtDireccion.Text = fila.Item("direccion")
                    txtNumero.Text = fila.Item("numero")
                    txtEsc.Text = fila.Item("escalera")
                    txtPiso.Text = fila.Item("piso")
                    txtPuerta.Text = fila.Item("puerta")
                    ' Setting the postcode fires txtCp_TextChanged, which fills town, province and
                    ' country from the postcode. The next three assignments then replace those
                    ' with the datos values.
                    txtCp.Text = fila.Item("codigopostal")
                    txtMunicipio.Text = fila.Item("poblacion")
                    txtProvincia.Text = fila.Item("provincia")
                    txtPais.Text = fila.Item("pais")
                    ' This is a plain assignment, not a focus change, so txtCif_LostFocus does not
                    ' run again.
                    txtCif.Text = fila.Item("cif")
                    txtTelefono.Text = fila.Item("telefono")
                    txtTelefono2.Text = fila.Item("telefono2")
                    txtFax.Text = fila.Item("fax")
                    txtEmail.Text = fila.Item("email")
                Catch ex As Exception
                End Try
            End If
        End If

        ' A TipoCif other than "Persona fisica" gets one wide name box labelled Denominación and a
        ' country from nacionalidadCif. A person's CIF shows both surname boxes, narrows the name
        ' box back and forces ESPAÑA.
        If txtCif.Text <> "" Then
            If TipoCif(txtCif.Text) <> "Persona fisica" Then
                Label2.Text = "Denominación:"
                Label29.Visible = False
                txtApellido1.Visible = False
                Label28.Visible = False
                txtApellido2.Visible = False
                txtNombre.Width = 493
                txtPais.Text = nacionalidadCif(txtCif.Text)
            Else
                Label2.Text = "Nombre:"
                Label29.Visible = True
                txtApellido1.Visible = True
                Label28.Visible = True
                txtApellido2.Visible = True
                txtNombre.Width = 165
                txtPais.Text = "ESPAÑA"
            End If
        End If
    End Sub

    ''' <summary>
    ''' Disposing on close releases the form and its controls. A disposed default instance is
    ''' replaced by a new one the next time it is referenced.
    ''' </summary>
    Private Sub frmEditarCliente_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' Feeds every via name into the via box's autocomplete list. Each call appends and nothing
    ''' clears the list first, so a second call adds the names again.
    ''' </summary>
    Public Sub cargarVias()
        Dim dc As DataTable
        Dim r As DataRow
        dc = consultar("Select * FROM vias", bdComunServer)
        For Each r In dc.Rows
            txtVia.AutoCompleteCustomSource.Add(r("nombre"))
        Next
    End Sub

    ''' <summary>
    ''' Same as cargarVias for the country box, reading the pais column of codigopaises.
    ''' </summary>
    Public Sub cargarPaises()
        Dim dc As DataTable
        Dim r As DataRow
        dc = consultar("SELECT * FROM codigopaises", bdComunServer)
        For Each r In dc.Rows
            txtPais.AutoCompleteCustomSource.Add(r("pais"))
        Next
    End Sub

    ''' <summary>
    ''' A postcode fills town and province from Municipio and Provincia and sets the country to
    ''' ESPAÑA. Clearing the postcode empties town and province but leaves the country.
    ''' </summary>
    Private Sub txtCp_TextChanged(sender As Object, e As EventArgs) Handles txtCp.TextChanged

        If txtCp.Text <> "" Then
            txtMunicipio.Text = Municipio(txtCp.Text)
            txtProvincia.Text = Provincia(txtCp.Text)
            txtPais.Text = "ESPAÑA"
        Else
            txtMunicipio.Text = ""
            txtProvincia.Text = ""
        End If

        ' Runs after the lookups, so row 0 of the delivery list carries the derived town and
        ' province. The town and province TextChanged handlers have already refreshed it as well.
        añadirPrimerReparto()
    End Sub

    Private Sub btnAceptar_Click(sender As Object, e As EventArgs) Handles btnAceptar.Click

        ' The Aceptar button and Enter in the main text fields share this save path.
        gravarCliente()

    End Sub

    ''' <summary>
    ''' Saves the form. Each validation failure shows a message and returns with the form still
    ''' open; only a complete save reaches guardarDatos and disposes the form.
    ''' </summary>
    Public Sub gravarCliente()

        Dim Index As Integer

        ' c01 to c015 hold one delivery row's escaped values. lvReparto columns are 0 id, 1 trade
        ' name, 2 formatted line, and 3 to 16 via through email; column 2 is display-only and
        ' never saved.
        Dim c01, c02, c03, c04, c05, c06, c07, c08, c09, c010, c011, c012, c013, c014, c015 As String

        If txtNombreComercial.Text = "" Then
            MsgBox("Es necesario que ponga el nombre comerical", vbInformation, "Aviso")
            Exit Sub
        End If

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

        ' The DOMICILIACION payment method needs all six account boxes filled. Their lengths are
        ' not checked here.
        If txtFormaPago.Text = "DOMICILIACION" Then
            If txtCcc1.Text = "" Or txtCcc2.Text = "" Or txtCcc3.Text = "" Or txtCcc4.Text = "" Or txtCcc5.Text = "" Or txtCcc6.Text = "" Then
                MsgBox("Es necesario que ponga el Iban correctamente cuado la forma de pago es DOMICILIACION", vbInformation, "Aviso")
                Exit Sub
            End If
        End If

        ' An empty lbid means the customer is new and is inserted. Otherwise, the row whose id
        ' equals lbid is updated with the same columns.
        If lbid.Text = "" Then
            ' The account is stored as the six boxes joined into one string. chImprIbam.Checked
            ' concatenates as True or False. Text values go through textoSql so that a quote
            ' inside a name does not end the SQL literal.
            execSql("INSERT INTO ing_clientes (nombrecomercial, nombre, apellido1, apellido2, via, direccion, numero, escalera, piso, puerta, codigopostal, poblacion, Provincia, Pais, cif, telefono, telefono2, fax, email, formapago, numpagos, pago1, pago2, pago3, pago4, iban, imprimircuentaempresa)VALUES ('" & textoSql(txtNombreComercial.Text) & "', '" & textoSql(txtNombre.Text) & "', '" & textoSql(txtApellido1.Text) & "',  '" & textoSql(txtApellido2.Text) & "', '" & textoSql(txtVia.Text) & "', '" & textoSql(txtDireccion.Text) & "', '" & textoSql(txtNumero.Text) & "', '" & textoSql(txtEsc.Text) & "', '" & textoSql(txtPiso.Text) & "', '" & textoSql(txtPuerta.Text) & "', '" & textoSql(txtCp.Text) & "', '" & textoSql(txtMunicipio.Text) & "', '" & textoSql(txtProvincia.Text) & "', '" & textoSql(txtPais.Text) & "', '" & textoSql(txtCif.Text) & "', '" & textoSql(txtTelefono.Text) & "', '" & textoSql(txtTelefono2.Text) & "', '" & textoSql(txtFax.Text) & "','" & textoSql(txtEmail.Text) & "', '" & textoSql(txtFormaPago.Text) & "','" & txtPlazos.Value & "', '" & textoSql(txtPlazo1.Text) & "', '" & textoSql(txtPlazo2.Text) & "', '" & textoSql(txtPlazo3.Text) & "', '" & textoSql(txtPlazo4.Text) & "', '" & textoSql(txtCcc1.Text & txtCcc2.Text & txtCcc3.Text & txtCcc4.Text & txtCcc5.Text & txtCcc6.Text) & "', " & chImprIbam.Checked & ")", bdEmpresaServer)
            ' Reads back the new id as the highest id among rows with this CIF, which is the row
            ' just inserted. lbid then supplies idcliente for the delivery rows and makes later
            ' TextChanged calls leave row 0 alone.
            lbid.Text = consultar("SELECT Max(ing_clientes.id) AS MaxDeid FROM ing_clientes WHERE cif=@p0", bdEmpresaServer, txtCif.Text).Rows(0).Item("MaxDeid")

            '// alhmacenamos los datos introducidos
            With lvReparto
                ' For a new customer, every list row is inserted, including row 0 built from the
                ' main address.
                Index = .Items.Count - 1
                For i = 0 To Index
                    c01 = textoSql(.Items(i).SubItems(1).Text)
                    c02 = textoSql(.Items(i).SubItems(3).Text)
                    c03 = textoSql(.Items(i).SubItems(4).Text)
                    c04 = textoSql(.Items(i).SubItems(5).Text)
                    c05 = textoSql(.Items(i).SubItems(6).Text)
                    c06 = textoSql(.Items(i).SubItems(7).Text)
                    c07 = textoSql(.Items(i).SubItems(8).Text)
                    c08 = textoSql(.Items(i).SubItems(9).Text)
                    c09 = textoSql(.Items(i).SubItems(10).Text)
                    c010 = textoSql(.Items(i).SubItems(11).Text)
                    c011 = textoSql(.Items(i).SubItems(12).Text)
                    c012 = textoSql(.Items(i).SubItems(13).Text)
                    c013 = textoSql(.Items(i).SubItems(14).Text)
                    c014 = textoSql(.Items(i).SubItems(15).Text)
                    c015 = textoSql(.Items(i).SubItems(16).Text)
                    ' idcliente is written unquoted from lbid; the other fifteen values are the
                    ' escaped row texts.
                    execSql("INSERT INTO ing_clientes_locales (idcliente, nombrecomercial, via, direccion, numero, escalera, piso, puerta, codigopostal, poblacion, Provincia, Pais, telefono, telefono2, fax, email) VALUES (" & lbid.Text & ", '" & c01 & "', '" & c02 & "', '" & c03 & "', '" & c04 & "', '" & c05 & "','" & c06 & "', '" & c07 & "', '" & c08 & "', '" & c09 & "', '" & c010 & "','" & c011 & "', '" & c012 & "', '" & c013 & "', '" & c014 & "', '" & c015 & "')", bdEmpresaServer)
                Next
            End With

        Else
            '
            '-- MODIFICACION DEL REGISTRO EN CLIENTES
            '
            execSql("UPDATE ing_clientes SET " _
                 & "nombrecomercial='" & textoSql(txtNombreComercial.Text) & "', " _
                 & "nombre='" & textoSql(txtNombre.Text) & "', " _
                 & "apellido1='" & textoSql(txtApellido1.Text) & "', " _
                 & "apellido2='" & textoSql(txtApellido2.Text) & "', " _
                 & "via='" & textoSql(txtVia.Text) & "', " _
                 & "direccion='" & textoSql(txtDireccion.Text) & "', " _
                 & "numero='" & textoSql(txtNumero.Text) & "', " _
                 & "escalera='" & textoSql(txtEsc.Text) & "', " _
                 & "piso='" & textoSql(txtPiso.Text) & "', " _
                 & "puerta='" & textoSql(txtPuerta.Text) & "', " _
                 & "codigopostal='" & textoSql(txtCp.Text) & "', " _
                 & "poblacion='" & textoSql(txtMunicipio.Text) & "', " _
                 & "provincia= '" & textoSql(txtProvincia.Text) & "', " _
                 & "pais='" & textoSql(txtPais.Text) & "', " _
                 & "cif='" & textoSql(txtCif.Text) & "', " _
                 & "telefono='" & textoSql(txtTelefono.Text) & "'," _
                 & "telefono2='" & textoSql(txtTelefono2.Text) & "', " _
                 & "fax='" & textoSql(txtFax.Text) & "', " _
                 & " email='" & textoSql(txtEmail.Text) & "', " _
                 & "formapago='" & textoSql(txtFormaPago.Text) & "', " _
                 & "numpagos='" & txtPlazos.Value & "', " _
                 & "pago1='" & textoSql(txtPlazo1.Text) & "', " _
                 & "pago2='" & textoSql(txtPlazo2.Text) & "', " _
                 & "pago3='" & textoSql(txtPlazo3.Text) & "', " _
                 & "pago4='" & textoSql(txtPlazo4.Text) & "', " _
                 & "iban='" & textoSql(txtCcc1.Text & txtCcc2.Text & txtCcc3.Text & txtCcc4.Text & txtCcc5.Text & txtCcc6.Text) & "', " _
                 & "imprimircuentaempresa=" & chImprIbam.Checked & "  " _
                 & "WHERE id=" & lbid.Text & "", bdEmpresaServer)

            '
            '-- MODIFICACION DEL REGISTRO EN TABLA LOCALES
            '
            With lvReparto ' hay elementos en el lv

                ' By now ing_clientes is updated. Each list row is reconciled with
                ' ing_clientes_locales from two signals: an id in column 0 marks a stored row, and
                ' empty name and formatted-line columns mark a row the user deleted.
                Index = .Items.Count - 1
                For i = 0 To Index
                    c01 = textoSql(.Items(i).SubItems(1).Text)
                    c02 = textoSql(.Items(i).SubItems(3).Text)
                    c03 = textoSql(.Items(i).SubItems(4).Text)
                    c04 = textoSql(.Items(i).SubItems(5).Text)
                    c05 = textoSql(.Items(i).SubItems(6).Text)
                    c06 = textoSql(.Items(i).SubItems(7).Text)
                    c07 = textoSql(.Items(i).SubItems(8).Text)
                    c08 = textoSql(.Items(i).SubItems(9).Text)
                    c09 = textoSql(.Items(i).SubItems(10).Text)
                    c010 = textoSql(.Items(i).SubItems(11).Text)
                    c011 = textoSql(.Items(i).SubItems(12).Text)
                    c012 = textoSql(.Items(i).SubItems(13).Text)
                    c013 = textoSql(.Items(i).SubItems(14).Text)
                    c014 = textoSql(.Items(i).SubItems(15).Text)
                    c015 = textoSql(.Items(i).SubItems(16).Text)

                    'Se ha anadido y llenado una fila del listView
                    If .Items(i).SubItems(0).Text = "" And (.Items(i).SubItems(1).Text <> "" Or .Items(i).SubItems(2).Text <> "") Then
                        ' A new row with content is inserted. A new row that was added and then
                        ' blanked has neither an id nor content, so it is skipped and never
                        ' reaches the table.
                        execSql("INSERT INTO ing_clientes_locales (idcliente, nombrecomercial, via, direccion, numero, escalera, piso, puerta, codigopostal, poblacion, Provincia, Pais, telefono, telefono2, fax, email) VALUES (" & lbid.Text & ", '" & c01 & "', '" & c02 & "', '" & c03 & "', '" & c04 & "', '" & c05 & "','" & c06 & "', '" & c07 & "', '" & c08 & "', '" & c09 & "', '" & c010 & "','" & c011 & "', '" & c012 & "', '" & c013 & "', '" & c014 & "', '" & c015 & "')", bdEmpresaServer)
                    End If

                    'ha modificado alguna fila
                    If .Items(i).SubItems(0).Text <> "" Then
                        If .Items(i).SubItems(1).Text <> "" Or .Items(i).SubItems(2).Text <> "" Then '//hay registro en la tabla que se miodifican (eliminar la deja sin nombre ni dirección)
                            ' A stored row that still has content has every column overwritten,
                            ' matched on its id.
                            execSql("UPDATE ing_clientes_locales SET nombrecomercial='" & c01 & "',  via='" & c02 & "', direccion='" & c03 & "', numero='" & c04 & "', escalera='" & c05 & "', piso='" & c06 & "', puerta= '" & c07 & "', codigopostal='" & c08 & "', poblacion='" & c09 & "', Provincia ='" & c010 & "', Pais='" & c011 & "', telefono= '" & c012 & "', telefono2= '" & c013 & "', fax= '" & c014 & "', email='" & c015 & "' WHERE  id=" & .Items(i).SubItems(0).Text & "", bdEmpresaServer)
                        Else
                            ' A stored row blanked by btnEliminarReparto_Click is removed from the
                            ' table.
                            execSql("DELETE FROM ing_clientes_locales WHERE  id=" & .Items(i).SubItems(0).Text & "", bdEmpresaServer)
                        End If
                    End If
                Next
            End With
        End If

        '//gravar en laa BBDD cliente
        guardarDatos(txtNombre.Text, txtApellido1.Text, txtApellido2.Text, txtVia.Text, txtDireccion.Text, txtNumero.Text, txtEsc.Text, txtPiso.Text, txtPuerta.Text, txtCp.Text, txtMunicipio.Text, txtProvincia.Text, txtPais.Text, txtCif.Text, txtTelefono.Text, txtTelefono2.Text, txtFax.Text, txtEmail.Text)

        ' Disposal comes only after all writes; the form is discarded rather than hidden.
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' Fills the form for an existing customer. lbid must already hold an existing id, because
    ''' Rows(0) throws otherwise. lvReparto should be empty on entry, because rows are addressed by
    ''' the loop counter. Since lbid is set, the TextChanged events fired here leave the delivery
    ''' list alone.
    ''' </summary>
    Public Sub cargarcliente()

        Dim fila As DataRow
        fila = consultar("SELECT * FROM ing_clientes WHERE id= " & lbid.Text & "", bdEmpresaServer).Rows(0)
        ' nombre and cif are read without ToString, so those two columns must not be NULL. The
        ' other columns use ToString, which gives an empty string for DBNull.
        If Not IsDBNull(fila.Item("nombrecomercial")) Then txtNombreComercial.Text = fila.Item("nombrecomercial")
        txtNombre.Text = fila.Item("nombre")
        txtApellido1.Text = fila.Item("apellido1").ToString
        txtApellido2.Text = fila.Item("apellido2").ToString
        txtVia.Text = fila.Item("via").ToString
        txtDireccion.Text = fila.Item("direccion").ToString
        txtNumero.Text = fila.Item("numero").ToString
        txtEsc.Text = fila.Item("escalera").ToString
        txtPiso.Text = fila.Item("piso").ToString
        txtPuerta.Text = fila.Item("puerta").ToString
        ' Setting the postcode fires txtCp_TextChanged, which derives town, province and country.
        ' The stored values assigned on the next lines replace them.
        txtCp.Text = fila.Item("codigopostal").ToString
        txtMunicipio.Text = fila.Item("poblacion").ToString
        txtProvincia.Text = fila.Item("provincia").ToString
        txtPais.Text = fila.Item("pais").ToString
        txtCif.Text = fila.Item("cif")
        txtTelefono.Text = fila.Item("telefono").ToString
        txtTelefono2.Text = fila.Item("telefono2").ToString
        txtFax.Text = fila.Item("fax").ToString
        txtEmail.Text = fila.Item("email").ToString

        ' Same layout switch as in buscarDato, except that the loaded country is kept.
        If TipoCif(txtCif.Text) <> "Persona fisica" Then
            Label2.Text = "Denominación:"
            Label29.Visible = False
            txtApellido1.Visible = False
            Label28.Visible = False
            txtApellido2.Visible = False
            txtNombre.Width = 493
        Else
            Label2.Text = "Nombre:"
            Label29.Visible = True
            txtApellido1.Visible = True
            Label28.Visible = True
            txtApellido2.Visible = True
            txtNombre.Width = 165
        End If

        ' Setting the combo's text can raise SelectedIndexChanged, which zeroes txtPlazos and
        ' clears the account boxes. This is why numpagos and the account are loaded after it.
        txtFormaPago.Text = fila.Item("formapago").ToString
        ' Changing txtPlazos fires txtPlazos_ValueChanged, which fills the term boxes with the
        ' defaults for that count.
        If Not IsDBNull(fila.Item("numpagos")) Then txtPlazos.Value = fila.Item("numpagos")
        ' The stored account is split back into six groups of four: characters 1-4, 5-8, 9-12,
        ' 13-16, 17-20 and 21-24. A shorter string leaves the later boxes empty, because Mid past
        ' the end returns an empty string.
        txtCcc1.Text = Mid(fila.Item("iban").ToString, 1, 4)
        txtCcc2.Text = Mid(fila.Item("iban").ToString, 5, 4)
        txtCcc3.Text = Mid(fila.Item("iban").ToString, 9, 4)
        txtCcc4.Text = Mid(fila.Item("iban").ToString, 13, 4)
        txtCcc5.Text = Mid(fila.Item("iban").ToString, 17, 4)
        txtCcc6.Text = Mid(fila.Item("iban").ToString, 21, 4)
        ' Assigned after the payment method, because the SelectedIndexChanged handler unchecks
        ' this box.
        chImprIbam.Checked = fila.Item("imprimircuentaempresa")

        Try
            ' Characters 5-8 of the account are the txtCcc2 group, the same key txtCcc2_LostFocus
            ' uses. A missing bank or a NULL account throws into the empty Catch, and the bank
            ' name keeps its current text.
            txtNombreBanco.Text = consultar("SELECT * FROM bancos WHERE codigo='" & textoSql(Trim(Mid(fila.Item("iban"), 5, 4))) & "'", bdComunServer).Rows(0).Item("banco")
        Catch ex As Exception
        End Try

        '//cargar puntos reparto del cliente
        Dim rw As DataTable = consultar("SELECT * FROM ing_clientes_locales WHERE idcliente=" & lbid.Text & "", bdEmpresaServer)
        ' Each stored delivery row becomes a list row with its id in column 0, so gravarCliente
        ' will update or delete it rather than insert it.
        For i = 0 To rw.Rows.Count - 1
            Dim cNombreCom, cLineal, cvia, cdireccion, cnumero, cescalera, cpiso, cpuerta, cCp, cpoblacion, cProvincia, cpais, ctelefono1, ctelefono2, cfax, cemail As String
            '// RECOGER LOS DATOS
            If Not IsDBNull(rw.Rows(i).Item("nombrecomercial")) Then cNombreCom = rw.Rows(i).Item("nombrecomercial")
            ' Only nombrecomercial is checked for NULL; the other columns go through ToString.
            cvia = rw.Rows(i).Item("via").ToString
            cdireccion = rw.Rows(i).Item("direccion").ToString
            cnumero = rw.Rows(i).Item("numero").ToString
            cescalera = rw.Rows(i).Item("escalera").ToString
            cpiso = rw.Rows(i).Item("piso").ToString
            cpuerta = rw.Rows(i).Item("puerta").ToString
            cCp = rw.Rows(i).Item("codigopostal").ToString
            cpoblacion = rw.Rows(i).Item("poblacion").ToString
            cProvincia = rw.Rows(i).Item("provincia").ToString
            cpais = rw.Rows(i).Item("pais").ToString
            ctelefono1 = rw.Rows(i).Item("telefono").ToString
            ctelefono2 = rw.Rows(i).Item("telefono2").ToString
            cfax = rw.Rows(i).Item("fax").ToString
            cemail = rw.Rows(i).Item("email").ToString

            '// FORMATEAR DIRECCION
            cLineal = formatoDireccionLarga(cvia, cdireccion, cnumero, cescalera, cpiso, cpuerta, cCp, cpoblacion, cProvincia)

            '// ACTUALIZAR EL LISTVIEW LECTOR
            With lvReparto
                ' Items(i) relies on the list being empty on entry, so that item i is the one just
                ' added.
                .Items.Add(rw.Rows(i).Item("id"))
                .Items(i).SubItems.Add(cNombreCom)
                .Items(i).SubItems.Add(cLineal)
                .Items(i).SubItems.Add(cvia)
                .Items(i).SubItems.Add(cdireccion)
                .Items(i).SubItems.Add(cnumero)
                .Items(i).SubItems.Add(cescalera)
                .Items(i).SubItems.Add(cpiso)
                .Items(i).SubItems.Add(cpuerta)
                .Items(i).SubItems.Add(cCp)
                .Items(i).SubItems.Add(cpoblacion)
                .Items(i).SubItems.Add(cProvincia)
                .Items(i).SubItems.Add(cpais)
                .Items(i).SubItems.Add(ctelefono1)
                .Items(i).SubItems.Add(ctelefono2)
                .Items(i).SubItems.Add(cfax)
                .Items(i).SubItems.Add(cemail)
            End With
        Next
    End Sub

    ''' <summary>
    ''' Resets the payment panels, then shows the parts each method uses. Setting txtPlazos to 0
    ''' hides and clears the term boxes through txtPlazos_ValueChanged. TRANSFERENCIA keeps the term
    ''' count but clears the account. A text outside the five cases leaves everything hidden, with
    ''' the values untouched.
    ''' </summary>
    Private Sub txtFormaPago_SelectedIndexChanged(sender As Object, e As EventArgs) Handles txtFormaPago.SelectedIndexChanged

        pnPlazos.Visible = False
        pnIbam.Visible = False
        chImprIbam.Visible = False
        ' Unchecking here means chImprIbam is True only if it is ticked after TRANSFERENCIA is
        ' chosen, or set afterwards by cargarcliente.
        chImprIbam.Checked = False

        Select Case txtFormaPago.Text
            Case "EFECTIVO"
                txtPlazos.Value = 0
                txtCcc1.Text = ""
                txtCcc2.Text = ""
                txtCcc3.Text = ""
                txtCcc4.Text = ""
                txtCcc5.Text = ""
                txtCcc6.Text = ""
            ' Only DOMICILIACION shows the account panel, and its boxes are not cleared. Focus
            ' goes to txtCcc2, whose LostFocus recomputes txtCcc1 and the bank name.
            Case "DOMICILIACION"
                txtPlazos.Value = 0
                pnPlazos.Visible = True
                pnIbam.Visible = True
                txtCcc2.Focus()
            Case "TRANSFERENCIA"
                chImprIbam.Visible = True
                chImprIbam.Top = 56
                txtCcc1.Text = ""
                txtCcc2.Text = ""
                txtCcc3.Text = ""
                txtCcc4.Text = ""
                txtCcc5.Text = ""
                txtCcc6.Text = ""
            ' PAGARE shows the term panel only and clears the account.
            Case "PAGARE"
                txtPlazos.Value = 0
                pnPlazos.Visible = True
                txtCcc1.Text = ""
                txtCcc2.Text = ""
                txtCcc3.Text = ""
                txtCcc4.Text = ""
                txtCcc5.Text = ""
                txtCcc6.Text = ""
            Case "CHEQUE"
                txtPlazos.Value = 0
                txtCcc1.Text = ""
                txtCcc2.Text = ""
                txtCcc3.Text = ""
                txtCcc4.Text = ""
                txtCcc5.Text = ""
                txtCcc6.Text = ""
        End Select

    End Sub

    ''' <summary>
    ''' Shows one term box per instalment, from 1 to 4, filled in order with 30, 60, 90 and 120. For
    ''' example, a value of 3 shows boxes 1-3 as 30, 60 and 90 and hides box 4. Any other value,
    ''' including 0, hides and empties all four. Typed terms are lost whenever the count changes.
    ''' </summary>
    Private Sub txtPlazos_ValueChanged(sender As Object, e As EventArgs) Handles txtPlazos.ValueChanged

        txtPlazo1.Visible = False
        txtPlazo2.Visible = False
        txtPlazo3.Visible = False
        txtPlazo4.Visible = False

        txtPlazo1.Text = ""
        txtPlazo2.Text = ""
        txtPlazo3.Text = ""
        txtPlazo4.Text = ""

        Select Case txtPlazos.Value
            Case 1
                txtPlazo1.Visible = True
                txtPlazo1.Text = "30"
            Case 2
                txtPlazo1.Visible = True
                txtPlazo1.Text = "30"
                txtPlazo2.Visible = True
                txtPlazo2.Text = "60"
            Case 3
                txtPlazo1.Visible = True
                txtPlazo1.Text = "30"
                txtPlazo2.Visible = True
                txtPlazo2.Text = "60"
                txtPlazo3.Visible = True
                txtPlazo3.Text = "90"
            Case 4
                txtPlazo1.Visible = True
                txtPlazo1.Text = "30"
                txtPlazo2.Visible = True
                txtPlazo2.Text = "60"
                txtPlazo3.Visible = True
                txtPlazo3.Text = "90"
                txtPlazo4.Visible = True
                txtPlazo4.Text = "120"
        End Select

    End Sub

    ''' <summary>
    ''' Recomputes txtCcc1 with ibanCcc from its own text and the twenty characters of boxes 2-6,
    ''' then looks up the bank by txtCcc2. The name is cleared first, so a failed lookup leaves it
    ''' blank instead of showing the previous bank.
    ''' </summary>
    Private Sub txtCcc2_LostFocus(sender As Object, e As EventArgs) Handles txtCcc2.LostFocus

        txtCcc1.Text = ibanCcc(txtCcc1.Text, txtCcc2.Text & txtCcc3.Text & txtCcc4.Text & txtCcc5.Text & txtCcc6.Text)

        txtNombreBanco.Text = ""
        Try
            txtNombreBanco.Text = consultar("SELECT * FROM bancos WHERE codigo='" & textoSql(Trim(txtCcc2.Text)) & "'", bdComunServer).Rows(0).Item("banco")
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Boxes 3 to 6 only recompute txtCcc1 when left; the bank name depends on txtCcc2 alone.
    ''' </summary>
    Private Sub txtCcc3_LostFocus(sender As Object, e As EventArgs) Handles txtCcc3.LostFocus
        txtCcc1.Text = ibanCcc(txtCcc1.Text, txtCcc2.Text & txtCcc3.Text & txtCcc4.Text & txtCcc5.Text & txtCcc6.Text)
    End Sub

    Private Sub txtCcc4_LostFocus(sender As Object, e As EventArgs) Handles txtCcc4.LostFocus
        txtCcc1.Text = ibanCcc(txtCcc1.Text, txtCcc2.Text & txtCcc3.Text & txtCcc4.Text & txtCcc5.Text & txtCcc6.Text)
    End Sub

    Private Sub txtCcc5_LostFocus(sender As Object, e As EventArgs) Handles txtCcc5.LostFocus
        txtCcc1.Text = ibanCcc(txtCcc1.Text, txtCcc2.Text & txtCcc3.Text & txtCcc4.Text & txtCcc5.Text & txtCcc6.Text)
    End Sub

    Private Sub txtCcc6_KeyUp(sender As Object, e As KeyEventArgs) Handles txtCcc6.KeyUp

    End Sub

    Private Sub txtCcc6_LostFocus(sender As Object, e As EventArgs) Handles txtCcc6.LostFocus

        txtCcc1.Text = ibanCcc(txtCcc1.Text, txtCcc2.Text & txtCcc3.Text & txtCcc4.Text & txtCcc5.Text & txtCcc6.Text)

    End Sub

    ''' <summary>
    ''' Each account box moves focus on once it holds four characters. For boxes 2 to 5, leaving
    ''' also fires their LostFocus, which recomputes txtCcc1.
    ''' </summary>
    Private Sub txtCcc1_KeyUp(sender As Object, e As KeyEventArgs) Handles txtCcc1.KeyUp

        If Len(txtCcc1.Text) = 4 Then txtCcc2.Focus()

    End Sub

    Private Sub txtCcc2_KeyUp(sender As Object, e As KeyEventArgs) Handles txtCcc2.KeyUp

        If Len(txtCcc2.Text) = 4 Then txtCcc3.Focus()

    End Sub


    Private Sub txtCcc3_KeyUp(sender As Object, e As KeyEventArgs) Handles txtCcc3.KeyUp

        If Len(txtCcc3.Text) = 4 Then txtCcc4.Focus()

    End Sub

    Private Sub txtCcc4_KeyUp(sender As Object, e As KeyEventArgs) Handles txtCcc4.KeyUp
        If Len(txtCcc4.Text) = 4 Then txtCcc5.Focus()

    End Sub

    Private Sub txtCcc5_KeyUp(sender As Object, e As KeyEventArgs) Handles txtCcc5.KeyUp

        If Len(txtCcc5.Text) = 4 Then txtCcc6.Focus()

    End Sub

    ''' <summary>
    ''' Adds a delivery address through frmEditarLocalCliente in "nueva" mode. Nothing happens until
    ''' a CIF is entered.
    ''' </summary>
    Private Sub btnAñadirReparto_Click(sender As Object, e As EventArgs) Handles btnAñadirReparto.Click

        If txtCif.Text = "" Then
            Exit Sub
        End If

        With frmEditarLocalCliente
            .lbAccion.Text = "nueva"
            .cargarVias()
            .cargarPaises()
            .txtpais.Text = "ESPAÑA"
            ' The vias and countries are reloaded on every open, before the country defaults to
            ' ESPAÑA.
            .ShowDialog()
        End With
    End Sub

    ''' <summary>
    ''' These TextChanged handlers all funnel into añadirPrimerReparto, which acts only while the
    ''' customer is new and has a CIF.
    ''' </summary>
    Private Sub txtDireccion_TextChanged(sender As Object, e As EventArgs) Handles txtDireccion.TextChanged
        añadirPrimerReparto()
    End Sub

    Private Sub txtNumero_TextChanged(sender As Object, e As EventArgs) Handles txtNumero.TextChanged
        añadirPrimerReparto()
    End Sub

    Private Sub txtEsc_TextChanged(sender As Object, e As EventArgs) Handles txtEsc.TextChanged
        añadirPrimerReparto()
    End Sub

    Private Sub txtPiso_TextChanged(sender As Object, e As EventArgs) Handles txtPiso.TextChanged
        añadirPrimerReparto()
    End Sub

    Private Sub txtPuerta_TextChanged(sender As Object, e As EventArgs) Handles txtPuerta.TextChanged
        añadirPrimerReparto()
    End Sub

    Private Sub txtMunicipio_TextChanged(sender As Object, e As EventArgs) Handles txtMunicipio.TextChanged
        añadirPrimerReparto()
    End Sub

    Private Sub txtProvincia_TextChanged(sender As Object, e As EventArgs) Handles txtProvincia.TextChanged
        añadirPrimerReparto()
    End Sub

    Private Sub txtTelefono_TextChanged(sender As Object, e As EventArgs) Handles txtTelefono.TextChanged
        añadirPrimerReparto()
    End Sub

    Private Sub txtTelefono2_TextChanged(sender As Object, e As EventArgs) Handles txtTelefono2.TextChanged
        añadirPrimerReparto()
    End Sub

    Private Sub txtFax_TextChanged(sender As Object, e As EventArgs) Handles txtFax.TextChanged
        añadirPrimerReparto()
    End Sub

    Private Sub txtEmail_TextChanged(sender As Object, e As EventArgs) Handles txtEmail.TextChanged
        añadirPrimerReparto()
    End Sub

    ''' <summary>
    ''' Keeps row 0 of lvReparto in step with the main address while a customer is being created.
    ''' When the list is empty it creates row 0 with an empty id, which makes gravarCliente insert
    ''' it. Otherwise it overwrites row 0, whatever row is there.
    ''' </summary>
    Private Sub añadirPrimerReparto()
        If lbid.Text <> "" Or txtCif.Text = "" Then Exit Sub

        Dim cNombreCom, cLineal, cvia, cdireccion, cnumero, cescalera, cpiso, cpuerta, cCp, cpoblacion, cProvincia, cpais, ctelefono1, ctelefono2, cfax, cemail As String

        '// RECOGER LOS DATOS
        cNombreCom = txtNombreComercial.Text
        cvia = txtVia.Text
        cdireccion = txtDireccion.Text
        cnumero = txtNumero.Text
        cescalera = txtEsc.Text
        cpiso = txtPiso.Text
        cpuerta = txtPuerta.Text
        cCp = txtCp.Text
        cpoblacion = txtMunicipio.Text
        cProvincia = txtProvincia.Text
        cpais = txtPais.Text
        ctelefono1 = txtTelefono.Text
        ctelefono2 = txtTelefono2.Text
        cfax = txtFax.Text
        cemail = txtEmail.Text

        '// FORMATEAR DIRECCION
        cLineal = formatoDireccionLarga(cvia, cdireccion, cnumero, cescalera, cpiso, cpuerta, cCp, cpoblacion, cProvincia)

        '// ACTUALIZAR EL LISTVIEW LECTOR
        If lvReparto.Items.Count = 0 Then
            ' Columns are added in the order gravarCliente reads them: 0 id, 1 name, 2 formatted
            ' line, and 3 to 16 via through email.
            With lvReparto
                .Items.Add("")
                .Items(0).SubItems.Add(cNombreCom)
                .Items(0).SubItems.Add(cLineal)
                .Items(0).SubItems.Add(cvia)
                .Items(0).SubItems.Add(cdireccion)
                .Items(0).SubItems.Add(cnumero)
                .Items(0).SubItems.Add(cescalera)
                .Items(0).SubItems.Add(cpiso)
                .Items(0).SubItems.Add(cpuerta)
                .Items(0).SubItems.Add(cCp)
                .Items(0).SubItems.Add(cpoblacion)
                .Items(0).SubItems.Add(cProvincia)
                .Items(0).SubItems.Add(cpais)
                .Items(0).SubItems.Add(ctelefono1)
                .Items(0).SubItems.Add(ctelefono2)
                .Items(0).SubItems.Add(cfax)
                .Items(0).SubItems.Add(cemail)
            End With
        Else
            With lvReparto
                .Items(0).SubItems(1).Text = cNombreCom
                .Items(0).SubItems(2).Text = cLineal
                .Items(0).SubItems(3).Text = cvia
                .Items(0).SubItems(4).Text = cdireccion
                .Items(0).SubItems(5).Text = cnumero
                .Items(0).SubItems(6).Text = cescalera
                .Items(0).SubItems(7).Text = cpiso
                .Items(0).SubItems(8).Text = cpuerta
                .Items(0).SubItems(9).Text = cCp
                .Items(0).SubItems(10).Text = cpoblacion
                .Items(0).SubItems(11).Text = cProvincia
                .Items(0).SubItems(12).Text = cpais
                .Items(0).SubItems(13).Text = ctelefono1
                .Items(0).SubItems(14).Text = ctelefono2
                .Items(0).SubItems(15).Text = cfax
                .Items(0).SubItems(16).Text = cemail
            End With
        End If
    End Sub

    ''' <summary>
    ''' Builds one display line from the address parts, skipping empty ones. With via CALLE,
    ''' direccion MAYOR, numero 5, no escalera, piso 2, puerta B, cp 28001, and MADRID as both
    ''' municipio and provincia, it gives "CALLE MAYOR, 5 2 B - 28001 MADRID (MADRID) " with a
    ''' trailing space. If every part is empty, the unassigned String is returned as Nothing.
    ''' </summary>
    Private Function formatoDireccionLarga(via As String, direccion As String, numero As String, esc As String, piso As String, puerta As String, cp As String, municipio As String, provincia As String) As String

        Dim direccionreparto As String

        If via <> "" Then direccionreparto = direccionreparto & via & " "
        If direccion <> "" Then direccionreparto = direccionreparto & direccion
        If numero <> "" Then direccionreparto = direccionreparto & ", " & numero & " "
        If esc <> "" Then direccionreparto = direccionreparto & esc & " "
        If piso <> "" Then direccionreparto = direccionreparto & piso & " "
        If puerta <> "" Then direccionreparto = direccionreparto & puerta & " "
        If cp <> "" Then direccionreparto = direccionreparto & "- " & cp & " "
        If municipio <> "" Then direccionreparto = direccionreparto & municipio & " "
        If provincia <> "" Then direccionreparto = direccionreparto & "(" & provincia & ") "

        formatoDireccionLarga = direccionreparto

    End Function

    ''' <summary>
    ''' Prepares text for a single-quoted SQL literal by doubling each backslash and then each
    ''' single quote, so it's\x becomes it''s\\x. Nothing is returned unchanged.
    ''' </summary>
    Private Function textoSql(texto As String) As String
        If texto Is Nothing Then Return texto
        Return texto.Replace("\", "\\").Replace("'", "''")
    End Function

    Private Sub btnModificarReparto_Click(sender As Object, e As EventArgs) Handles btnModificarReparto.Click
        modificarDireccionReparto()
    End Sub

    ''' <summary>
    ''' Opens frmEditarLocalCliente in "modificar" mode for the first selected row, copying columns
    ''' 1 and 3 to 16; the formatted line in column 2 is not passed. With no selection, nothing
    ''' happens.
    ''' </summary>
    Private Sub modificarDireccionReparto()

        Dim s As Integer

        If lvReparto.SelectedIndices.Count = 0 Then Exit Sub
        s = lvReparto.SelectedIndices(0)

        With frmEditarLocalCliente
            .lbAccion.Text = "modificar"
            .cargarVias()
            .cargarPaises()
            .txtNombreComercial.Text = lvReparto.Items(s).SubItems(1).Text
            .txtVia.Text = lvReparto.Items(s).SubItems(3).Text
            .txtDireccion.Text = lvReparto.Items(s).SubItems(4).Text
            .txtNumero.Text = lvReparto.Items(s).SubItems(5).Text
            .txtEsc.Text = lvReparto.Items(s).SubItems(6).Text
            .txtPiso.Text = lvReparto.Items(s).SubItems(7).Text
            .txtPuerta.Text = lvReparto.Items(s).SubItems(8).Text
            .txtCp.Text = lvReparto.Items(s).SubItems(9).Text
            .txtMunicipio.Text = lvReparto.Items(s).SubItems(10).Text
            .txtProvincia.Text = lvReparto.Items(s).SubItems(11).Text
            .txtpais.Text = lvReparto.Items(s).SubItems(12).Text
            .txtTelefono.Text = lvReparto.Items(s).SubItems(13).Text
            .txtTelefono2.Text = lvReparto.Items(s).SubItems(14).Text
            .txtFax.Text = lvReparto.Items(s).SubItems(15).Text
            .txtEmail.Text = lvReparto.Items(s).SubItems(16).Text
            .ShowDialog()
        End With

    End Sub

    ''' <summary>
    ''' Deleting only blanks columns 1 to 16 of the selected row and keeps the id in column 0.
    ''' gravarCliente later turns a blanked row that has an id into a DELETE and ignores one without
    ''' an id. The blank row stays visible in the list.
    ''' </summary>
    Private Sub btnEliminarReparto_Click(sender As Object, e As EventArgs) Handles btnEliminarReparto.Click

        Dim s As Integer

        If lvReparto.SelectedIndices.Count = 0 Then Exit Sub

        If MsgBox("Seguro que quieres eliminar la direccion de reparto seleccionada", vbYesNo + vbInformation, "Aviso") = vbYes Then
            s = lvReparto.SelectedIndices(0)
            With lvReparto
                .Items(s).SubItems(1).Text = ""
                .Items(s).SubItems(2).Text = ""
                .Items(s).SubItems(3).Text = ""
                .Items(s).SubItems(4).Text = ""
                .Items(s).SubItems(5).Text = ""
                .Items(s).SubItems(6).Text = ""
                .Items(s).SubItems(7).Text = ""
                .Items(s).SubItems(8).Text = ""
                .Items(s).SubItems(9).Text = ""
                .Items(s).SubItems(10).Text = ""
                .Items(s).SubItems(11).Text = ""
                .Items(s).SubItems(12).Text = ""
                .Items(s).SubItems(13).Text = ""
                .Items(s).SubItems(14).Text = ""
                .Items(s).SubItems(15).Text = ""
                .Items(s).SubItems(16).Text = ""
            End With
        End If
    End Sub

    ''' <summary>
    ''' A double-click edits the row, as the Modificar button does.
    ''' </summary>
    Private Sub lvReparto_DoubleClick(sender As Object, e As EventArgs) Handles lvReparto.DoubleClick
        modificarDireccionReparto()
    End Sub

    Private Sub txtNombre_TextChanged(sender As Object, e As EventArgs)
        añadirPrimerReparto()
    End Sub

    Private Sub txtNombreComercial_TextChanged(sender As Object, e As EventArgs) Handles txtNombreComercial.TextChanged
        añadirPrimerReparto()
    End Sub

    ''' <summary>
    ''' When the trade name box is entered empty, it is proposed from the name and surnames joined
    ''' with spaces and trimmed at the ends only. ANA, an empty first surname and RUIZ give "ANA
    ''' RUIZ", with two inner spaces.
    ''' </summary>
    Private Sub txtNombreComercial_GotFocus(sender As Object, e As EventArgs) Handles txtNombreComercial.GotFocus

        If txtNombreComercial.Text = "" Then txtNombreComercial.Text = (txtNombre.Text & " " & txtApellido1.Text & " " & txtApellido2.Text).Trim
    End Sub

    ''' <summary>
    ''' Enter in any main text field saves at once, and e.Handled keeps the carriage return out of
    ''' the box. The KeyPress handlers below repeat this for each field.
    ''' </summary>
    Private Sub txtNombreComercial_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtNombreComercial.KeyPress

        If e.KeyChar = Chr(13) Then
            gravarCliente()
            e.Handled = True
        End If
    End Sub


    Private Sub txtCif_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtCif.KeyPress

        If e.KeyChar = Chr(13) Then
            gravarCliente()
            e.Handled = True
        End If
    End Sub

    Private Sub txtNombre_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtNombre.KeyPress

        If e.KeyChar = Chr(13) Then
            gravarCliente()
            e.Handled = True
        End If
    End Sub

    Private Sub txtApellido1_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtApellido1.KeyPress

        If e.KeyChar = Chr(13) Then
            gravarCliente()
            e.Handled = True
        End If
    End Sub

    Private Sub txtApellido2_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtApellido2.KeyPress

        If e.KeyChar = Chr(13) Then
            gravarCliente()
            e.Handled = True
        End If
    End Sub

    Private Sub txtDireccion_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtDireccion.KeyPress

        If e.KeyChar = Chr(13) Then
            gravarCliente()
            e.Handled = True
        End If
    End Sub

    Private Sub txtNumero_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtNumero.KeyPress

        If e.KeyChar = Chr(13) Then
            gravarCliente()
            e.Handled = True
        End If
    End Sub

    Private Sub txtEsc_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtEsc.KeyPress

        If e.KeyChar = Chr(13) Then
            gravarCliente()
            e.Handled = True
        End If
    End Sub

    Private Sub txtPiso_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtPiso.KeyPress

        If e.KeyChar = Chr(13) Then
            gravarCliente()
            e.Handled = True
        End If
    End Sub

    Private Sub txtPuerta_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtPuerta.KeyPress

        If e.KeyChar = Chr(13) Then
            gravarCliente()
            e.Handled = True
        End If
    End Sub

    Private Sub txtCp_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtCp.KeyPress

        If e.KeyChar = Chr(13) Then
            gravarCliente()
            e.Handled = True
        End If
    End Sub

    Private Sub txtMunicipio_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtMunicipio.KeyPress

        If e.KeyChar = Chr(13) Then
            gravarCliente()
            e.Handled = True
        End If
    End Sub

    Private Sub txtProvincia_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtProvincia.KeyPress

        If e.KeyChar = Chr(13) Then
            gravarCliente()
            e.Handled = True
        End If
    End Sub

    Private Sub txtPais_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtPais.KeyPress

        If e.KeyChar = Chr(13) Then
            gravarCliente()
            e.Handled = True
        End If
    End Sub

    Private Sub txtTelefono_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtTelefono.KeyPress

        If e.KeyChar = Chr(13) Then
            gravarCliente()
            e.Handled = True
        End If
    End Sub

    Private Sub txtTelefono2_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtTelefono2.KeyPress

        If e.KeyChar = Chr(13) Then
            gravarCliente()
            e.Handled = True
        End If
    End Sub


    Private Sub txtFax_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtFax.KeyPress

        If e.KeyChar = Chr(13) Then
            gravarCliente()
            e.Handled = True
        End If
    End Sub

    Private Sub txtEmail_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtEmail.KeyPress

        If e.KeyChar = Chr(13) Then
            gravarCliente()
            e.Handled = True
        End If
    End Sub


    ''' <summary>
    ''' The via box has the same Enter-to-save behaviour.
    ''' </summary>
    Private Sub txtVia_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtVia.KeyPress

        If e.KeyChar = Chr(13) Then
            gravarCliente()
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' The country box also refreshes row 0 of the delivery list while a new customer is being
    ''' entered.
    ''' </summary>
    Private Sub txtPais_TextChanged(sender As Object, e As EventArgs) Handles txtPais.TextChanged
        añadirPrimerReparto()
    End Sub


    ''' <summary>
    ''' Closes without saving; list edits and blanked rows are discarded with the form.
    ''' </summary>
    Private Sub btnCerrar_Click(sender As Object, e As EventArgs) Handles btnCerrar.Click
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' Edits account boxes 2 to 6 as one string on the numeric keyboard. A throwaway TextBox is the
    ''' keyboard's target, so the visible boxes change only here, after the dialog. Unlike the other
    ''' click handlers, this one ignores TECLADONUMERICO.
    ''' </summary>
    Private Sub txtIban_Click(sender As Object, e As EventArgs) Handles txtCcc1.Click, txtCcc2.Click, txtCcc3.Click, txtCcc4.Click, txtCcc5.Click, txtCcc6.Click

        Dim v As New TextBox
        With frmTecladoNumerico
            .gbDestino.Text = "IBAN"
            .txtTexto.Text = txtCcc2.Text & txtCcc3.Text & txtCcc4.Text & txtCcc5.Text & txtCcc6.Text
            .txt = v
            .txtTexto.SelectionStart = .txtTexto.Text.Length
            .ShowDialog()
        End With

        ' An empty result leaves the boxes untouched. Otherwise spaces are stripped and the text
        ' is split into groups of four: "1111 2222 33 3344445555" becomes 11112222333344445555,
        ' giving 1111, 2222, 3333, 4444 and 5555. Characters past the twentieth are dropped.
        If Not v.Text = "" Then
            Dim cadena As String = v.Text.ToString()
            Dim vc As String = cadena.Replace(" ", "")
            txtCcc2.Text = Mid(vc, 1, 4)
            txtCcc3.Text = Mid(vc, 5, 4)
            txtCcc4.Text = Mid(vc, 9, 4)
            txtCcc5.Text = Mid(vc, 13, 4)
            txtCcc6.Text = Mid(vc, 17, 4)

            ' Then follows the same txtCcc1 recompute and bank lookup as in txtCcc2_LostFocus.
            txtCcc1.Text = ibanCcc(txtCcc1.Text, txtCcc2.Text & txtCcc3.Text & txtCcc4.Text & txtCcc5.Text & txtCcc6.Text)

            txtNombreBanco.Text = ""
            Try
                txtNombreBanco.Text = consultar("SELECT * FROM bancos WHERE codigo='" & textoSql(Trim(txtCcc2.Text)) & "'", bdComunServer).Rows(0).Item("banco")
            Catch ex As Exception
            End Try
        End If
    End Sub

    Private Sub frmEditarCliente_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub
End Class
