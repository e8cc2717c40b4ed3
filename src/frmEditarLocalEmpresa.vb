''' <summary>
''' Adds or edits one business location of a company, and writes the result straight into the
''' lvLocal list view on frmEditarEmpresa instead of returning it. Clicking a text box can open an
''' on-screen alphabetic or numeric keyboard form, chosen by the global flags TECLADOALFABETICO and
''' TECLADONUMERICO, with the field's caption shown on it. On accept, gravar reads every field and
''' builds a one-line address with formatoDireccionLarga. It then appends a row or overwrites the
''' selected one, depending on the text of lbAccion, and disposes the form. Typing a postal code
''' fills town and province, and a button copies in the company's own address and contact fields.
''' </summary>
Public Class frmEditarLocalEmpresa

    ''' <summary>
    ''' Shared Click handler for the free-text fields. When TECLADOALFABETICO is False it exits, so
    ''' the box is edited by normal typing. Otherwise it loads the box's current text into
    ''' frmTecladoAlfabetico, hands that form the box itself through .txt, and sets the caption from
    ''' the box name; ShowDialog blocks until the keyboard form closes.
    ''' </summary>
    Private Sub txt_texto(sender As Object, e As EventArgs) Handles txtNombreComercial.Click, txtDireccion.Click, txtNumero.Click, txtEsc.Click, txtPiso.Click, txtPuerta.Click, txtMunicipio.Click, txtProvincia.Click, txtEmail.Click
        If TECLADOALFABETICO = False Then Exit Sub
        Dim txt As TextBox = CType(sender, TextBox)
        With frmTecladoAlfabetico
            .txtTexto.Text = txt.Text
            .txt = txt

            Select Case txt.Name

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
            .ShowDialog()
        End With
        SendKeys.Send("{TAB}") 'devuelve el foco al control
    End Sub

    ''' <summary>
    ''' Same flow as txt_texto for the postal code, phone and fax boxes, but gated by
    ''' TECLADONUMERICO and using frmTecladoNumerico.
    ''' </summary>
    Private Sub txtNumero_Click(sender As Object, e As EventArgs) Handles txtTelefono.Click, txtCp.Click, txtTelefono2.Click, txtFax.Click
        If TECLADONUMERICO = False Then Exit Sub
        Dim txt As TextBox = CType(sender, TextBox)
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

            .txtTexto.SelectionStart = .txtTexto.Text.Length 'situa el punto de insercion de texto al final del texto existente
            .ShowDialog()
        End With
        SendKeys.Send("{TAB}") 'devuelve el foco al control
    End Sub

    Private Sub btnAceptar_Click(sender As Object, e As EventArgs) Handles btnAceptar.Click
        gravar()
    End Sub

    ''' <summary>
    ''' Collects every field text, including the via and pais boxes, and pushes them into
    ''' frmEditarEmpresa.lvLocal; nothing is written to a database here.
    ''' </summary>
    Sub gravar()

        Dim nombreComercial As String = Me.txtNombreComercial.Text
        Dim direccionLarga As String

        Dim via As String = Me.txtVia.Text
        Dim direccion As String = Me.txtDireccion.Text
        Dim numero As String = Me.txtNumero.Text
        Dim esc As String = Me.txtEsc.Text
        Dim piso As String = Me.txtPiso.Text
        Dim puerta As String = Me.txtPuerta.Text
        Dim cpos As String = Me.txtCp.Text

        Dim municipio As String = Me.txtMunicipio.Text
        Dim provincia As String = Me.txtProvincia.Text
        Dim pais As String = Me.txtpais.Text

        Dim telefono As String = Me.txtTelefono.Text
        Dim telefono2 As String = Me.txtTelefono2.Text

        Dim fax As String = Me.txtFax.Text
        Dim email As String = Me.txtEmail.Text

        ' The joined address goes in subitem 2, while each of its parts also keeps its own column.
        direccionLarga = formatoDireccionLarga(via, direccion, numero, esc, piso, puerta, cpos, municipio, provincia)

        ' Any lbAccion text other than "nueva" or "modificar" changes no row, but the form is
        ' still disposed below.
        Select Case Me.lbAccion.Text
            Case "nueva"
                With frmEditarEmpresa

                    ' The count taken before adding equals the new row's index; with 3 rows
                    ' already present, the new one is item 3.
                    Dim nLinea As Integer = .lvLocal.Items.Count

                    ' The item text is left empty, so column 0 is blank and the data starts at
                    ' subitem 1. The Add order below must match the subitem indices 1 to 16 used
                    ' by the "modificar" branch.
                    .lvLocal.Items.Add("")
                    .lvLocal.Items(nLinea).SubItems.Add(nombreComercial)
                    .lvLocal.Items(nLinea).SubItems.Add(direccionLarga)
                    .lvLocal.Items(nLinea).SubItems.Add(via)
                    .lvLocal.Items(nLinea).SubItems.Add(direccion)
                    .lvLocal.Items(nLinea).SubItems.Add(numero)
                    .lvLocal.Items(nLinea).SubItems.Add(esc)
                    .lvLocal.Items(nLinea).SubItems.Add(piso)
                    .lvLocal.Items(nLinea).SubItems.Add(puerta)
                    .lvLocal.Items(nLinea).SubItems.Add(cpos)
                    .lvLocal.Items(nLinea).SubItems.Add(municipio)
                    .lvLocal.Items(nLinea).SubItems.Add(provincia)
                    .lvLocal.Items(nLinea).SubItems.Add(pais)
                    .lvLocal.Items(nLinea).SubItems.Add(telefono)
                    .lvLocal.Items(nLinea).SubItems.Add(telefono2)
                    .lvLocal.Items(nLinea).SubItems.Add(fax)
                    .lvLocal.Items(nLinea).SubItems.Add(email)

                End With
            Case "modificar"
                With frmEditarEmpresa
                    ' Requires a row to be selected in lvLocal. Each line rewrites one column of
                    ' the first selected row, in the same 1 to 16 layout that "nueva" builds.
                    .lvLocal.Items(.lvLocal.SelectedIndices(0)).SubItems(1).Text = nombreComercial
                    .lvLocal.Items(.lvLocal.SelectedIndices(0)).SubItems(2).Text = direccionLarga
                    .lvLocal.Items(.lvLocal.SelectedIndices(0)).SubItems(3).Text = via
                    .lvLocal.Items(.lvLocal.SelectedIndices(0)).SubItems(4).Text = direccion
                    .lvLocal.Items(.lvLocal.SelectedIndices(0)).SubItems(5).Text = numero
                    .lvLocal.Items(.lvLocal.SelectedIndices(0)).SubItems(6).Text = esc
                    .lvLocal.Items(.lvLocal.SelectedIndices(0)).SubItems(7).Text = piso
                    .lvLocal.Items(.lvLocal.SelectedIndices(0)).SubItems(8).Text = puerta
                    .lvLocal.Items(.lvLocal.SelectedIndices(0)).SubItems(9).Text = cpos
                    .lvLocal.Items(.lvLocal.SelectedIndices(0)).SubItems(10).Text = municipio
                    .lvLocal.Items(.lvLocal.SelectedIndices(0)).SubItems(11).Text = provincia
                    .lvLocal.Items(.lvLocal.SelectedIndices(0)).SubItems(12).Text = pais
                    .lvLocal.Items(.lvLocal.SelectedIndices(0)).SubItems(13).Text = telefono
                    .lvLocal.Items(.lvLocal.SelectedIndices(0)).SubItems(14).Text = telefono2
                    .lvLocal.Items(.lvLocal.SelectedIndices(0)).SubItems(15).Text = fax
                    .lvLocal.Items(.lvLocal.SelectedIndices(0)).SubItems(16).Text = email

                End With

        End Select

        ' Dispose closes and releases the dialog, so all values must already have been copied into
        ' the list view before this line.
        Me.Dispose()
    End Sub


    ''' <summary>
    ''' Joins only the non-empty parts in a fixed order with fixed separators. For example, via
    ''' "Calle", direccion "Mayor", numero "5", cp "28001", municipio "Madrid" and provincia
    ''' "Madrid" give "Calle Mayor, 5 - 28001 Madrid (Madrid) ", with a trailing space.
    ''' </summary>
    Private Function formatoDireccionLarga(via As String, direccion As String, numero As String, esc As String, piso As String, puerta As String,
                                    cp As String, municipio As String, provincia As String) As String
        'prepara la variable con los datos de la dirección
        formatoDireccionLarga = Nothing

        ' The result starts as Nothing, so when every part is empty the function returns Nothing
        ' rather than an empty string.
        If via <> "" Then formatoDireccionLarga = formatoDireccionLarga & via & " "
        If direccion <> "" Then formatoDireccionLarga = formatoDireccionLarga & direccion
        ' The ", " prefix is added whenever numero is filled, even if direccion is empty.
        If numero <> "" Then formatoDireccionLarga = formatoDireccionLarga & ", " & numero & " "

        If esc <> "" Then formatoDireccionLarga = formatoDireccionLarga & esc & " "
        If piso <> "" Then formatoDireccionLarga = formatoDireccionLarga & piso & " "
        If puerta <> "" Then formatoDireccionLarga = formatoDireccionLarga & puerta & " "

        ' The postal code is preceded by "- ", which separates the street part from the locality
        ' part.
        If cp <> "" Then formatoDireccionLarga = formatoDireccionLarga & "- " & cp & " "
        If municipio <> "" Then formatoDireccionLarga = formatoDireccionLarga & municipio & " "
        If provincia <> "" Then formatoDireccionLarga = formatoDireccionLarga & "(" & provincia & ") "

    End Function

    Sub cargarVias()

        ' Fills the via combo from table vias. The query runs a second time only to read the
        ' caption of column 1, which becomes DisplayMember, so the second column is what the user
        ' sees.
        txtVia.DataSource = consultar("Select * FROM vias", bdComunServer)
        txtVia.DisplayMember = consultar("Select * FROM vias", bdComunServer).Columns(1).Caption.ToString
    End Sub

    Sub cargarPaises()

        Dim consu As String

        consu = "SELECT * FROM codigopaises"

        ' Same pattern as cargarVias, applied to the codigopaises table and the pais combo.
        txtpais.DataSource = consultar(consu, bdComunServer)
        txtpais.DisplayMember = consultar(consu, bdComunServer).Columns(1).Caption.ToString

    End Sub

    ''' <summary>
    ''' Runs whenever the postal code text changes, including changes made by code. Town and
    ''' province are then replaced with the results of Municipio and Provincia for that code, and
    ''' clearing the code clears both.
    ''' </summary>
    Private Sub txtCp_TextChanged(sender As Object, e As EventArgs) Handles txtCp.TextChanged

        If txtCp.Text <> "" Then
            txtMunicipio.Text = Municipio(txtCp.Text)
            txtProvincia.Text = Provincia(txtCp.Text)
        Else
            txtMunicipio.Text = ""
            txtProvincia.Text = ""

        End If
    End Sub

    ''' <summary>
    ''' Overwrites every field of this dialog with the matching field of the company form, so a
    ''' location can start from the company's own data.
    ''' </summary>
    Private Sub btnCopiarDatosEmpresa_Click(sender As Object, e As EventArgs) Handles btnCopiarDatosEmpresa.Click

        With frmEditarEmpresa
            Me.txtNombreComercial.Text = .txtNombreComercial.Text
            Me.txtVia.Text = .txtVia.Text
            Me.txtDireccion.Text = .txtDireccion.Text
            Me.txtNumero.Text = .txtNumero.Text
            Me.txtEsc.Text = .txtEsc.Text
            Me.txtPiso.Text = .txtPiso.Text
            Me.txtPuerta.Text = .txtPuerta.Text
            ' Setting txtCp fires txtCp_TextChanged, which fills town and province from the code.
            ' The two lines after it then overwrite them with the company's values, so this order
            ' makes the copied values win.
            Me.txtCp.Text = .txtCp.Text
            Me.txtMunicipio.Text = .txtMunicipio.Text
            Me.txtProvincia.Text = .txtProvincia.Text
            Me.txtpais.Text = .txtPais.Text
            Me.txtTelefono.Text = .txtTelefono.Text
            Me.txtTelefono2.Text = .txtTelefono2.Text
            Me.txtFax.Text = .txtFax.Text
            Me.txtEmail.Text = .txtEmail.Text
        End With
    End Sub

    Private Sub frmEditarLocalEmpresa_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub
End Class
