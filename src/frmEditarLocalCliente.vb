''' <summary>
''' Edits one customer address record (trade name, street parts, postcode, town, province, country,
''' phones, fax, email) and writes it as a row of frmEditarCliente.lvReparto. Clicking a text field
''' can open a modal on-screen alphabetic or numeric keyboard form, depending on flags in
''' modComunes, handing it the clicked box. Focus then moves on with a TAB keystroke. Typing a
''' postcode refills town and province. Accepting calls gravar, which builds a one-line address with
''' formatoDireccionLarga, adds or overwrites the row according to lbAccion's text, and disposes the
''' form.
''' </summary>
Public Class frmEditarLocalCliente

    Private Sub txt_texto(sender As Object, e As EventArgs) Handles txtPuerta.Click,
                                                                    txtNombreComercial.Click,
                                                                    txtDireccion.Click,
                                                                    txtNumero.Click,
                                                                    txtEsc.Click,
                                                                    txtPiso.Click,
                                                                    txtMunicipio.Click,
                                                                    txtProvincia.Click,
                                                                    txtEmail.Click


        ' With the flag off the click does nothing and the box is edited by hand as usual.
        If modComunes.TECLADOALFABETICO = False Then Exit Sub
        Dim thisTextbox As TextBox
        thisTextbox = sender
        With frmTecladoAlfabetico
            .txtTexto.Text = thisTextbox.Text
            ' The keyboard form receives the box itself as .txt, not just its text, so it holds a
            ' reference to the field being edited.
            .txt = thisTextbox


            ' Sets the keyboard's gbDestino caption to a readable field label; a name with no Case
            ' keeps whatever caption the default keyboard instance showed last.
            Select Case thisTextbox.Name
                Case "txtNombreComercial"

                    .gbDestino.Text = "Nombre comercial"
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


            End Select

            ' ShowDialog blocks until the keyboard closes, so the TAB below is sent only after
            ' editing ends.
            .ShowDialog()
        End With
        ' Sends a TAB keystroke to the active window, moving focus from the clicked box to the
        ' next control in tab order.
        System.Windows.Forms.SendKeys.Send("{TAB}")

    End Sub

    ''' <summary>
    ''' Despite its name, this handler does not cover txtNumero, which uses the alphabetic keyboard.
    ''' It serves the postcode, phone and fax boxes when TECLADONUMERICO is on.
    ''' </summary>
    Private Sub txtNumero_Click(sender As Object, e As EventArgs) Handles txtTelefono2.Click,
                                                                        txtTelefono.Click,
                                                                        txtFax.Click,
                                                                        txtCp.Click

        ' Same flow as txt_texto, but gated by TECLADONUMERICO and using frmTecladoNumerico.
        If modComunes.TECLADONUMERICO = False Then Exit Sub
        Dim thisTextbox As TextBox
        thisTextbox = sender
        With frmTecladoNumerico

            .txtTexto.Text = thisTextbox.Text
            .txt = thisTextbox


            Select Case thisTextbox.Name
                Case "txtCp"
                    .gbDestino.Text = "C. Postal"
                Case "txtTelefono"
                    .gbDestino.Text = "Telefono 1"
                Case "txtTelefono2"
                    .gbDestino.Text = "Telefono 2"
                Case "txtFax"
                    .gbDestino.Text = "Fax"
                Case "txtEmail"
                    .gbDestino.Text = "Email"
            End Select
            ' Places the caret after the existing text so new input lands at the end rather than
            ' at position 0.
            .txtTexto.SelectionStart = .txtTexto.Text.Length

            .ShowDialog()
        End With
        System.Windows.Forms.SendKeys.Send("{TAB}")
    End Sub


    Private Sub btnAceptar_Click(sender As Object, e As EventArgs) Handles btnAceptar.Click


        ' All saving and closing happens in gravar, which is also public and can be called
        ' directly.
        gravar()

    End Sub

    Public Sub gravar()

        Dim nombreComercial, direccionComposta As String
        Dim via, direccion, numero, esc, piso, puerta, cp, municipio, provincia, pais As String
        Dim tfno1, tfno2, fax, email As String
        nombreComercial = txtNombreComercial.Text
        via = txtVia.Text
        direccion = txtDireccion.Text
        numero = txtNumero.Text
        esc = txtEsc.Text
        piso = txtPiso.Text
        puerta = txtPuerta.Text
        cp = txtCp.Text
        municipio = txtMunicipio.Text
        provincia = txtProvincia.Text
        pais = txtpais.Text
        tfno1 = txtTelefono.Text
        tfno2 = txtTelefono2.Text
        fax = txtFax.Text
        email = txtEmail.Text


        ' The composite address is stored alongside the separate parts; the country is not part of
        ' it.
        direccionComposta = formatoDireccionLarga(via, direccion, numero, esc, piso, puerta, cp, municipio, provincia)

        'gravar los datos

        Select Case lbAccion.Text

            ' A new row's item text is empty; its subitems are appended in the same order that the
            ' "modificar" branch indexes, 1 (trade name) through 16 (email), so both branches must
            ' change together.
            Case "nueva"
                With frmEditarCliente

                    ' n is read before Add, so it is the new row's index: with 3 rows already, n
                    ' is 3 and the added row is Items(3).
                    Dim n As Integer = .lvReparto.Items.Count
                    .lvReparto.Items.Add("")
                    'hacer aqui todo los subitems se pis¿an los anteriores
                    .lvReparto.Items(n).SubItems.Add(nombreComercial)
                    .lvReparto.Items(n).SubItems.Add(direccionComposta)
                    .lvReparto.Items(n).SubItems.Add(via)
                    .lvReparto.Items(n).SubItems.Add(direccion)
                    .lvReparto.Items(n).SubItems.Add(numero)
                    .lvReparto.Items(n).SubItems.Add(esc)
                    .lvReparto.Items(n).SubItems.Add(piso)
                    .lvReparto.Items(n).SubItems.Add(puerta)
                    .lvReparto.Items(n).SubItems.Add(cp)
                    .lvReparto.Items(n).SubItems.Add(municipio)
                    .lvReparto.Items(n).SubItems.Add(provincia)
                    .lvReparto.Items(n).SubItems.Add(pais)
                    .lvReparto.Items(n).SubItems.Add(tfno1)
                    .lvReparto.Items(n).SubItems.Add(tfno2)
                    .lvReparto.Items(n).SubItems.Add(fax)
                    .lvReparto.Items(n).SubItems.Add(email)

                End With
            ' Overwrites the first selected row; at least one row must be selected, or
            ' SelectedIndices(0) throws. With several selected, only the first changes.
            Case "modificar"
                With frmEditarCliente
                    .lvReparto.Items(.lvReparto.SelectedIndices(0)).SubItems(1).Text = nombreComercial
                    .lvReparto.Items(.lvReparto.SelectedIndices(0)).SubItems(2).Text = direccionComposta
                    .lvReparto.Items(.lvReparto.SelectedIndices(0)).SubItems(3).Text = via
                    .lvReparto.Items(.lvReparto.SelectedIndices(0)).SubItems(4).Text = direccion
                    .lvReparto.Items(.lvReparto.SelectedIndices(0)).SubItems(5).Text = numero
                    .lvReparto.Items(.lvReparto.SelectedIndices(0)).SubItems(6).Text = esc
                    .lvReparto.Items(.lvReparto.SelectedIndices(0)).SubItems(7).Text = piso
                    .lvReparto.Items(.lvReparto.SelectedIndices(0)).SubItems(8).Text = puerta
                    .lvReparto.Items(.lvReparto.SelectedIndices(0)).SubItems(9).Text = cp
                    .lvReparto.Items(.lvReparto.SelectedIndices(0)).SubItems(10).Text = municipio
                    .lvReparto.Items(.lvReparto.SelectedIndices(0)).SubItems(11).Text = provincia
                    .lvReparto.Items(.lvReparto.SelectedIndices(0)).SubItems(12).Text = pais
                    .lvReparto.Items(.lvReparto.SelectedIndices(0)).SubItems(13).Text = tfno1
                    .lvReparto.Items(.lvReparto.SelectedIndices(0)).SubItems(14).Text = tfno2
                    .lvReparto.Items(.lvReparto.SelectedIndices(0)).SubItems(15).Text = fax
                    .lvReparto.Items(.lvReparto.SelectedIndices(0)).SubItems(16).Text = email

                End With
        End Select

        ' Runs for any lbAccion text, so with a value other than "nueva" or "modificar" the form
        ' closes without writing anything.
        Me.Dispose()
    End Sub


    ''' <summary>
    ''' Joins the non-empty parts in a fixed order with fixed separators; each empty part is skipped
    ''' along with its separator.
    ''' </summary>
    Private Function formatoDireccionLarga(ByVal via As String, ByVal direccion As String, ByVal numero As String, ByVal esc As String, ByVal piso As String, ByVal puerta As String, ByVal cp As String, ByVal municipio As String, ByVal provincia As String) As String

        Dim dirLarga As String


        ' Example: via "Calle", direccion "Mayor", numero "5", piso "2", cp "28001", municipio
        ' "Madrid", provincia "Madrid", the rest empty, gives "Calle Mayor, 5 2 - 28001 Madrid
        ' (Madrid) " with a trailing space.
        If Not via = "" Then dirLarga = dirLarga & via & " "
        If Not direccion = "" Then dirLarga = dirLarga & direccion
        ' direccion adds no trailing space, so the comma sits right after it; with direccion empty
        ' the example gives "Calle , 5 ...".
        If Not numero = "" Then dirLarga = dirLarga & ", " & numero & " "
        If Not esc = "" Then dirLarga = dirLarga & esc & " "
        If Not piso = "" Then dirLarga = dirLarga & piso & " "
        If Not puerta = "" Then dirLarga = dirLarga & puerta & " "
        If Not cp = "" Then dirLarga = dirLarga & "- " & cp & " "
        If Not municipio = "" Then dirLarga = dirLarga & municipio & " "
        If Not provincia = "" Then dirLarga = dirLarga & "(" & provincia & ") "


        ' dirLarga starts as Nothing, so if every part is empty the function returns Nothing, not
        ' an empty string.
        formatoDireccionLarga = dirLarga

    End Function

    Public Sub cargarVias()
        ' The query runs twice: once for the data source and again only to read the second
        ' column's caption, which becomes the displayed member.
        txtVia.DataSource = consultar("Select * FROM vias", bdComunServer)
        txtVia.DisplayMember = consultar("Select * FROM vias", bdComunServer).Columns(1).Caption.ToString
    End Sub

    Public Sub cargarPaises()
        ' Same pattern as cargarVias, over the codigopaises table.
        txtpais.DataSource = consultar("SELECT * FROM codigopaises", bdComunServer)
        txtpais.DisplayMember = consultar("SELECT * FROM codigopaises", bdComunServer).Columns(1).Caption.ToString ' caption es el nombre del campo
    End Sub

    ''' <summary>
    ''' Runs on every text change, so each keystroke looks the postcode up again and overwrites any
    ''' town or province typed by hand.
    ''' </summary>
    Private Sub txtCp_TextChanged(sender As Object, e As EventArgs) Handles txtCp.TextChanged
        If Not txtCp.Text = "" Then
            txtMunicipio.Text = Municipio(txtCp.Text)
            txtProvincia.Text = Provincia(txtCp.Text)
        Else
            ' Clearing the postcode also clears town and province.
            txtMunicipio.Text = ""
            txtProvincia.Text = ""
        End If
    End Sub

    ''' <summary>
    ''' Load does no work, so the via and country lists are filled only when cargarVias and
    ''' cargarPaises are called.
    ''' </summary>
    Private Sub frmEditarLocalCliente_Load(sender As Object, e As EventArgs) Handles Me.Load

    End Sub
End Class
