' Loads the single company record, its bank accounts and its premises from the shared database
' into this editing form, and handles the CIF, postcode, logo and bank-account panel interactions.
' cargardatos fills the company fields from the first row of empresas and calls datosRegistro to
' prepare the registry fields. It then loads the logo from a per-company folder and fills
' lvCuentas and lvLocal. When the CIF loses focus it is normalised and the registry rules are
' reapplied; for a new company, duplicates are rejected, fields are prefilled from the datos table
' and tipoEntidad adapts the name fields. The bank-account panel is opened by btnAñadirCuenta,
' closed by cancelarCuenta and accepted through gravarCuenta.
Imports MessagingToolkit.QRCode.Codec
Imports MessagingToolkit.QRCode.Codec.Reader
Imports MailKit.Net.Smtp
Imports MailKit.Security
Imports MimeKit
Imports System.Security.Cryptography.X509Certificates
Imports MailKit.Net.Imap
Imports MailKit
Imports MailKit.Search
Imports System.Linq
Imports CrystalDecisions.Shared
Imports CrystalDecisions.CrystalReports.Engine
Imports System.Drawing.Printing
Partial Public Class frmEditarEmpresa
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Reads only Rows(0) of empresas, so an empty table makes this throw. Only rgseaa,
    ''' inscripcion, fechaVerifactu and fecharegistro are checked for DBNull before assignment.
    ''' </summary>
    Friend Sub cargardatos()
        Dim rw1 As DataRow = consultar("SELECT * FROM empresas", bdComunServer).Rows(0)
        lbid.Text = rw1("id")
        txtNombreComercial.Text = rw1("nombrecomercial")
        txtNombre.Text = rw1("nombre")
        txtApellido1.Text = rw1("apellido1")
        txtApellido2.Text = rw1("apellido2")
        txtVia.Text = rw1("via")
        txtDireccion.Text = rw1("direccion")
        txtNumero.Text = rw1("numero")
        txtEsc.Text = rw1("escalera")
        txtPiso.Text = rw1("piso")
        txtPuerta.Text = rw1("puerta")
        ' Setting txtCp raises txtCp_TextChanged, which fills municipality and province from the
        ' postcode; the next two lines then overwrite them with the stored values, so the row
        ' wins.
        txtCp.Text = rw1("codigopostal")
        txtMunicipio.Text = rw1("poblacion")
        txtProvincia.Text = rw1("provincia")
        txtPais.Text = rw1("pais")
        txtCif.Text = rw1("cif")
        txtTelefono.Text = rw1("telefono")
        txtTelefono2.Text = rw1("telefono2")
        txtFax.Text = rw1("fax")
        txtEmail.Text = rw1("email")
        txtTipoIva.Text = rw1("iva")
        cbRecargo.Checked = rw1("recargo")
        If Not IsDBNull(rw1("rgseaa")) Then
            txtRgseaa.Text = rw1("rgseaa")
        End If
        ' Runs after txtCif is set because it branches on the CIF's first letter. It runs before
        ' the registry fields are filled so that the province combo already has its list bound and
        ' the stored values are not wiped by the clearing branch.
        datosRegistro()

        txtProvinciaRegistro.Text = rw1("provinciaregistro")
        txtTomoRegistro.Text = rw1("tomo")
        txtLibroRegistro.Text = rw1("libro")
        txtSeccionRegistro.Text = rw1("seccion")
        txtFolioRegistro.Text = rw1("folio")
        txtHojaRegistro.Text = rw1("hoja")
        If Not IsDBNull(rw1("inscripcion")) Then
            txtInscripcionRegistro.Text = rw1("inscripcion")
        End If
        If Not IsDBNull(rw1("fechaVerifactu")) Then
            txtFechaVerifactu.Text = rw1("fechaVerifactu")
        End If
        If Not IsDBNull(rw1("fecharegistro")) Then
            txtFechaRegistro.Text = rw1("fecharegistro")
        End If
        ' Any error here is swallowed, leaving the box as it was.
        Try
            txtEmailServidor.Text = rw1("emailservidor")
        Catch ex As Exception

        End Try

        txtEmailServidorImap.Text = rw1("emailservidorImap")
        Try
            txtEmailContraseña.Text = rw1("emailclave")
        Catch ex As Exception

        End Try

        cbCertificadoSsl.Checked = rw1("emailSsl")

        txtLectorCodigos.Text = rw1("lectorCodigos")

        ' With an application folder of C:\App and id 3, this gives C:\App\emp_3\logo.jpg.
        Dim rutalogo As String = My.Application.Info.DirectoryPath & "\" & "emp_" & rw1("id") & "\logo.jpg"

        If My.Computer.FileSystem.FileExists(rutalogo) Then
            ' The file is copied into a MemoryStream so that the file itself is closed when the
            ' Using ends. The MemoryStream stays open, which Image.FromStream needs for as long as
            ' the image is in use.
            Using sr As New System.IO.StreamReader(rutalogo)
                Dim ms As New System.IO.MemoryStream()
                sr.BaseStream.CopyTo(ms)
                ms.Position = 0
                pbLogo.Image = Image.FromStream(ms)
            End Using
        End If

        'Cargar cuentas bancarias
        Dim rw2 As DataTable = consultar("SELECT * FROM cuentasbancarias", bdComunServer)
        ' Items(i) addresses the item just added only while lvCuentas starts empty.
        For i = 0 To rw2.Rows.Count - 1
            lvCuentas.Items.Add(rw2.Rows(i)("id"))
            ' Splits the account into six groups of four, e.g. ES9121000418450200051332 becomes
            ' ES91 2100 0418 4502 0005 1332. Mid past the end returns an empty string, so a
            ' shorter value leaves empty trailing groups.
            lvCuentas.Items(i).SubItems.Add(Mid(rw2.Rows(i)("cuentabanco"), 1, 4) & " " & Mid(rw2.Rows(i)("cuentabanco"), 5, 4) & " " & Mid(rw2.Rows(i)("cuentabanco"), 9, 4) & " " & Mid(rw2.Rows(i)("cuentabanco"), 13, 4) & " " & Mid(rw2.Rows(i)("cuentabanco"), 17, 4) & " " & Mid(rw2.Rows(i)("cuentabanco"), 21, 4))
            If Not IsDBNull(rw2.Rows(i)("sufijo")) Then
                lvCuentas.Items(i).SubItems.Add(rw2.Rows(i)("sufijo"))
            Else
                lvCuentas.Items(i).SubItems.Add("")
            End If
            Try
                ' Characters 5 to 8 are the bank code of a Spanish IBAN and are escaped before
                ' use. If no bank matches, Rows(0) throws and the Catch adds an empty subitem, so
                ' every row keeps the same column count.
                lvCuentas.Items(i).SubItems.Add(consultar("SELECT * FROM bancos WHERE codigo='" & MySql.Data.MySqlClient.MySqlHelper.EscapeString(Mid(rw2.Rows(i)("cuentabanco"), 5, 4)) & "'", bdComunServer).Rows(0)("banco"))
            Catch ex As Exception
                lvCuentas.Items(i).SubItems.Add("")
            End Try

            lvCuentas.Items(i).SubItems.Add(rw2.Rows(i)("pordefecto"))
        Next


        'Cargar locales
        Dim rw3 As DataTable = consultar("SELECT * FROM empresa_locales", bdComunServer)
        For i = 0 To rw3.Rows.Count - 1

            ' The combined address goes into the third column, and each part also gets its own
            ' column after it, in the order id, nombrecomercial, address, via through email.
            Dim dir As String = formatoDireccionLarga(rw3.Rows(i)("via"), rw3.Rows(i)("direccion"), rw3.Rows(i)("numero"), rw3.Rows(i)("escalera"), rw3.Rows(i)("piso"), rw3.Rows(i)("puerta"), rw3.Rows(i)("codigopostal"), rw3.Rows(i)("poblacion"), rw3.Rows(i)("provincia"))

            With lvLocal
                .Items.Add(rw3.Rows(i)("id"))
                .Items(i).SubItems.Add(rw3.Rows(i)("nombrecomercial"))
                .Items(i).SubItems.Add(dir)
                .Items(i).SubItems.Add(rw3.Rows(i)("via"))
                .Items(i).SubItems.Add(rw3.Rows(i)("direccion"))
                .Items(i).SubItems.Add(rw3.Rows(i)("numero"))
                .Items(i).SubItems.Add(rw3.Rows(i)("escalera"))
                .Items(i).SubItems.Add(rw3.Rows(i)("piso"))
                .Items(i).SubItems.Add(rw3.Rows(i)("puerta"))
                .Items(i).SubItems.Add(rw3.Rows(i)("codigopostal"))
                .Items(i).SubItems.Add(rw3.Rows(i)("poblacion"))
                .Items(i).SubItems.Add(rw3.Rows(i)("provincia"))
                .Items(i).SubItems.Add(rw3.Rows(i)("pais"))
                .Items(i).SubItems.Add(rw3.Rows(i)("telefono"))
                .Items(i).SubItems.Add(rw3.Rows(i)("telefono2"))
                .Items(i).SubItems.Add(rw3.Rows(i)("fax"))
                .Items(i).SubItems.Add(rw3.Rows(i)("email"))
            End With

        Next
    End Sub

    ''' <summary>
    ''' Only CIFs starting with A or B keep registry data; any other first letter, including an
    ''' empty CIF, clears every registry field.
    ''' </summary>
    Sub datosRegistro()
        If Mid(txtCif.Text, 1, 1) = "A" Or Mid(txtCif.Text, 1, 1) = "B" Then
            ' Binding a DataSource can change the combo's text, so the current province is saved
            ' first and restored only if it was not empty.
            Dim prov As String = txtProvinciaRegistro.Text
            Dim rw1 As DataTable = consultar("SELECT provincia FROM codigospostales GROUP BY provincia ORDER BY provincia", bdComunServer)
            txtProvinciaRegistro.DataSource = rw1
            txtProvinciaRegistro.DisplayMember = rw1.Columns(0).ToString
            If prov <> "" Then txtProvinciaRegistro.Text = prov
        Else
            txtProvinciaRegistro.Text = ""
            txtTomoRegistro.Text = ""
            txtLibroRegistro.Text = ""
            txtSeccionRegistro.Text = ""
            txtFolioRegistro.Text = ""
            txtHojaRegistro.Text = ""
            txtInscripcionRegistro.Text = ""
            txtFechaRegistro.Text = ""
        End If
    End Sub

    ''' <summary>
    ''' The CIF is normalised by letraCif first, so the duplicate check, the datos lookup and
    ''' tipoEntidad all see the final value. For an existing company (lbid not empty), only
    ''' normalisation and the registry rules run.
    ''' </summary>
    Private Sub txtCif_LostFocus(sender As Object, e As EventArgs) Handles txtCif.LostFocus
        txtCif.Text = letraCif(txtCif.Text)
        datosRegistro()
        If lbid.Text = "" Then 'Si es nuevo
            'Comprobar que el CIF no esta duplicado
            If consultar("SELECT * FROM empresas WHERE cif='" & MySql.Data.MySqlClient.MySqlHelper.EscapeString(txtCif.Text) & "'", bdComunServer).Rows.Count <> 0 Then
                MsgBox("Ya existe una empresa con este mismo CIF", vbExclamation, "CIF duplicado")
                txtCif.Text = ""
                txtCif.Focus()
                Exit Sub
            End If

            ' The first matching datos row overwrites whatever the user typed, including the CIF
            ' itself.
            Dim rw1 As DataTable = consultar("SELECT * FROM datos WHERE cif='" & MySql.Data.MySqlClient.MySqlHelper.EscapeString(txtCif.Text) & "'", bdComunServer)
            If rw1.Rows.Count > 0 Then
                Dim name As String = rw1.Rows(0)("nombre").ToString.Trim
                ' One pass only halves runs of spaces: four spaces between two words become two.
                name = name.Replace("  ", " ") 'Eliminamos posibles dobles espacios
                Dim a1 As String = rw1.Rows(0)("apellido1")
                Dim a2 As String = rw1.Rows(0)("apellido2")
                txtNombre.Text = name
                txtApellido1.Text = a1
                txtApellido2.Text = a2
                txtVia.Text = rw1.Rows(0)("via")
                txtDireccion.Text = rw1.Rows(0)("direccion")
                txtNumero.Text = rw1.Rows(0)("numero")
                txtEsc.Text = rw1.Rows(0)("escalera")
                txtPiso.Text = rw1.Rows(0)("piso")
                txtPuerta.Text = rw1.Rows(0)("puerta")
                txtCp.Text = rw1.Rows(0)("codigopostal")
                txtMunicipio.Text = rw1.Rows(0)("poblacion")
                txtProvincia.Text = rw1.Rows(0)("provincia")
                txtPais.Text = rw1.Rows(0)("pais")
                txtCif.Text = rw1.Rows(0)("cif")
                txtTelefono.Text = rw1.Rows(0)("telefono")
                txtTelefono2.Text = rw1.Rows(0)("telefono2")
                txtFax.Text = rw1.Rows(0)("fax")
                txtEmail.Text = rw1.Rows(0)("email")
            End If
            ' Runs for every new company, whether or not a datos row matched.
            tipoEntidad()
        End If
    End Sub

    ''' <summary>
    ''' Any tipoCif result other than "Persona fisica" is treated as an entity: the label becomes
    ''' Denominación, both surname boxes are hidden and the name box widens to 487; otherwise the
    ''' surnames show and it narrows to 163.
    ''' </summary>
    Private Sub tipoEntidad()
        If tipoCif(txtCif.Text) <> "Persona fisica" Then
            Label31.Text = "Denominación:"
            Label2.Visible = False
            txtApellido1.Visible = False
            Label1.Visible = False
            txtApellido2.Visible = False
            txtNombre.Width = 487
        Else
            Label31.Text = "Nombre:"
            Label2.Visible = True
            txtApellido1.Visible = True
            Label1.Visible = True
            txtApellido2.Visible = True
            txtNombre.Width = 163
        End If
    End Sub

    ''' <summary>
    ''' Fires on every keystroke, so municipality and province track each partial postcode; an empty
    ''' postcode clears both.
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
    ''' Image.FromFile keeps the chosen file locked while the image is shown. lbRutaLogo is set
    ''' before loading, so it keeps the new path even if loading fails and the old image stays.
    ''' </summary>
    Private Sub btnBuscarLogo_Click(sender As Object, e As EventArgs) Handles btnBuscarLogo.Click
        With ofdBuscarLogo
            .Filter = "Imagen PNG (*.png)|*.png"
            .Title = "Seleccionar logotipo de empresa"
            If .ShowDialog() = DialogResult.OK Then
                lbRutaLogo.Text = ofdBuscarLogo.FileName
                Try
                    pbLogo.Image = Image.FromFile(lbRutaLogo.Text)
                Catch ex As Exception

                End Try
            End If
        End With
    End Sub


    ''' <summary>
    ''' lbAccionCuentas marks the panel as adding a new account. The list is disabled so no other
    ''' account can be selected while the panel is open.
    ''' </summary>
    Private Sub btnAñadirCuenta_Click(sender As Object, e As EventArgs) Handles btnAñadirCuenta.Click
        lbAccionCuentas.Text = "nueva"
        pnEditarBanco.Visible = True
        pnEditarBanco.Top = 0
        txtCcc1.Text = "ES"
        cbPreferente.Checked = True
        txtCcc2.Focus()
        lvCuentas.Enabled = False
    End Sub

    Private Sub btnCancelarCuenta_Click(sender As Object, e As EventArgs) Handles btnCancelarCuenta.Click
        cancelarCuenta()
    End Sub

    ''' <summary>
    ''' Returns the panel to its closed, empty state so the next add starts clean.
    ''' </summary>
    Sub cancelarCuenta()
        lvCuentas.Enabled = True
        pnEditarBanco.Visible = False
        cbPreferente.Checked = False
        txtCcc1.Text = ""
        txtCcc2.Text = ""
        txtCcc3.Text = ""
        txtCcc4.Text = ""
        txtCcc5.Text = ""
        txtCcc6.Text = ""
        txtSufijo.Text = ""
        txtNombreBanco.Text = ""
        cbPreferente.Checked = False
    End Sub

    ''' <summary>
    ''' Saving is left entirely to gravarCuenta.
    ''' </summary>
    Private Sub btnAceptarCuenta_Click(sender As Object, e As EventArgs) Handles btnAceptarCuenta.Click
        gravarCuenta()
    End Sub

End Class
