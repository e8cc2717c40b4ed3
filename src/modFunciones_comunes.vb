' Shared helpers for a Spanish business application: they derive the NIF letter, the IBAN check
' digits and the entity type from a tax id, and normalise typed dates, hours and amounts into
' display or database text. Other helpers look up towns, provinces, countries, street types and
' VAT rates through consultar on bdComunServer, send a byte sequence to the default printer,
' search the registry's uninstall list and download images. The methods keep no state between
' calls apart from the printer settings field. The date helpers chain: formatoCortoFecha yields
' dd/MM/yyyy text that formatoFechaDb can then turn into yyyy-MM-dd.
Imports System.IO
Imports System.Net
Imports System.Text.RegularExpressions
Imports Microsoft.Win32
Imports MySql.Data.MySqlClient

Module modFunciones_comunes
    ''' <summary>
    ''' A new PrinterSettings starts on the system default printer, so its PrinterName is the
    ''' default printer's name when abrirPortamonedas reads it.
    ''' </summary>
    Private ConfiguracionesDeImpresion As New Printing.PrinterSettings()

    Public Function letraCif(nif As String) As String

        'Cadena con las letras correspondientes con los resultados del módulo 23 del NIF
        Const letrasNif As String = "TRWAGMYFPDXBNJZSQVHLCKE"

        'Pasamos el NIF recibido a mayúsculas
        Dim strNifAux As String = UCase(nif)


        ' Only all-numeric input gets a letter; input that already has one comes back uppercased.
        ' For example, 12345678 Mod 23 is 14, so the 15th letter of the table is appended.
        If IsNumeric(nif) Then
            'Extraemos la letra de control
            strNifAux &= Mid(letrasNif, CDbl(strNifAux) Mod 23 + 1, 1)
        End If

        Return strNifAux
    End Function

    Public Function ibanCcc(dcIban As String, cuenta As String) As String
        Dim cn, resto, resultado As String

        ' Any length other than 20 returns dcIban exactly as the caller passed it.
        If cuenta.Length = 20 Then
            cn = cuenta & "142800"

            ' calcular el modulo 97
            For i As Integer = 1 To Len(cn)
                ' The mod 97 is computed digit by digit: the previous remainder is prefixed to the
                ' next digit and the string is implicitly converted to a number, so the 26-digit
                ' value never has to fit in one number.
                resultado = resto & Mid(cn, i, 1)
                resto = resultado Mod 97
            Next

            ' Calculo digito de control del IBAN E S
            dcIban = "ES" & Format(98 - resto, "00") & " "
            ' cuenta en grupos de 4 digitos
            For j As Integer = 1 To Len(cn) - 6 Step 4
                dcIban = dcIban & " " & Mid(cn, j, 4)
            Next
            ' Only "ES" plus the two check digits are returned, for example "ES91" when the final
            ' remainder is 7.
            Return Mid(dcIban, 1, 4)

        Else
            Return dcIban

        End If

    End Function
    Friend Sub abrirPortamonedas(secuencia As String)
        ' An empty sequence means no drawer is configured, so nothing is sent.
        If secuencia = "" Then
            Exit Sub
        End If

        Dim impresoraPredeterminada = ConfiguracionesDeImpresion.PrinterName
        Dim cadena As String
        Dim dlgImpresion As New PrintDialog

        ' The sequence is a comma-separated list of character codes; each one is turned into a
        ' character with Chr before sending.
        Dim comp() As String = secuencia.Split(",")

        For Each valor In comp
            cadena &= Chr(valor)
        Next

        dlgImpresion.PrinterSettings = New Printing.PrinterSettings                               '  cassette do tpv
        ' The same string is sent twice to the default printer through
        ' clsAbrirCajon.SendStringToPrinter.
        For i As Integer = 1 To 2
            clsAbrirCajon.SendStringToPrinter(impresoraPredeterminada, cadena) 'abre con casette 27,112,0,25,25
        Next
    End Sub

    Friend Sub instalarCrystalReports()
        Process.Start(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "CRRuntime.msi"))

    End Sub
    ''' <summary>
    ''' Returns False when a display name in the uninstall list matches nombre, and True when none
    ''' matches. The match is case-sensitive and applies after trimming the display name.
    ''' </summary>
    Friend Function programas(nombre As String) As Boolean
        Dim strClaveDesinstala As String = "SOFTWARE\Microsoft\Windows\CurrentVersion\Uninstall"
        Using regDesinstalacion As RegistryKey = Registry.LocalMachine.OpenSubKey(strClaveDesinstala)

        For Each strAplicacion As String In regDesinstalacion.GetSubKeyNames
            Using regAplicacion As RegistryKey = regDesinstalacion.OpenSubKey(strAplicacion)
            ' Entries without a DisplayName value are skipped.
            If IsNothing(regAplicacion.GetValue("DisplayName")) Then
            Else
                If regAplicacion.GetValue("DisplayName").ToString.Trim = nombre Then
                    Return False

                End If

            End If
            End Using
        Next
        End Using
        Return True
    End Function

    ''' <summary>
    ''' Nothing becomes an empty string. Any other value is escaped with MySqlHelper.EscapeString,
    ''' so it can go inside the single-quoted literals of the queries below.
    ''' </summary>
    Private Function textoSql(valor As String) As String
        If IsNothing(valor) Then Return ""
        Return MySqlHelper.EscapeString(valor)
    End Function

    Function Municipio(cp As String) As String
        Dim dr As DataRow
        Try
            ' When no row matches, Rows(0) throws, the empty Catch swallows the error, and the
            ' function returns Nothing.
            dr = consultar("SELECT poblacion FROM codigospostales WHERE codigo='" & textoSql(cp) & "'", bdComunServer).Rows(0)
            Return dr.Item("poblacion")
        Catch
        End Try
    End Function

    Function Provincia(cp As String) As String
        Dim dr As DataRow
        Try
            ' LIKE with a trailing % matches any postal code that begins with cp, and the first
            ' row returned supplies the province.
            dr = consultar("SELECT provincia FROM codigospostales WHERE codigo LIKE '" & textoSql(cp) & "%'", bdComunServer).Rows(0)
            Return dr.Item("provincia")
        Catch
        End Try
    End Function

    Function Pais(cp As String) As String
        Dim dr As DataRow
        Try
            ' Only the first two characters of the postal code are used as the province code.
            dr = consultar("SELECT PAIS FROM  codigoprovincias WHERE codigo='" & textoSql(Microsoft.VisualBasic.Left(cp, 2)) & "'", bdComunServer).Rows(0)
            Return dr.Item("PAIS")
        Catch ex As Exception

        End Try
    End Function

    ''' <summary>
    ''' Transforma la fecha corta en el formato dd/mm/yyyy
    ''' </summary>
    ''' <param name="fecha"></param>
    ''' <returns></returns>
    Function formatoCortoFecha(fecha As String, ejercicio As Integer) As String

        If fecha = "" Then
            Return ""
        End If

        ' Slashes are removed first, so "5/12" and "512" take the same path below.
        fecha = fecha.Replace("/", "").Trim

        ' si no esta como fecha, intenta arreglarlo
        If Not IsDate(fecha) Then
            Select Case fecha.Length
                Case 1
                    ' A single digit is the day, padded with a leading zero, and the current month
                    ' and year are added.
                    fecha = "0" & fecha & Format(DateTime.Now, "MMyyyy")

                Case 2
                    fecha = fecha & Format(DateTime.Now, "MMyyyy")

                Case 3
                    ' Three digits are read as a one-digit day and a two-digit month, so "512"
                    ' becomes "0512" followed by the ejercicio, giving 05/12 of that year.
                    fecha = "0" & Mid(fecha, 1, 1) & Mid(fecha, 2, 2) & ejercicio

                Case 4
                    fecha = Mid(fecha, 1, 2) & Mid(fecha, 3, 2) & ejercicio

                Case 5
                    ' Five digits are read as a one-digit month and a four-digit year, on the
                    ' first day of that month: "12025" becomes "01012025", giving 01/01/2025.
                    fecha = "010" & fecha

                Case 6
                    ' Six digits are ddmmyy, and the century is taken from the ejercicio: "051224"
                    ' with ejercicio 2025 becomes "05122024".
                    fecha = Mid(fecha, 1, 4) & ejercicio.ToString.Substring(0, 2) & Mid(fecha, 5, 2)

            End Select
            ' The padded digits are cut into dd/MM/yyyy. Lengths without a Case above are cut the
            ' same way without padding.
            fecha = Mid(fecha, 1, 2) & "/" & Mid(fecha, 3, 2) & "/" & Mid(fecha, 5, 4)

        End If

        If IsDate(fecha) Then
            Return fecha
        Else
            ' The user is warned here, so callers only need to test for an empty result.
            MsgBox("Fecha invalida, ponga una fecha valida", MsgBoxStyle.Information, "Aviso")
            Return ""
        End If
    End Function

    Friend Function nacionalidadCif(cif As String) As String
        Dim reDosLetras As New Regex("[A-Z][A-Z]")
        Dim strPais As String = "ESPAÑA"

        ' The cif must have at least two characters. Two leading uppercase letters are taken as an
        ' ISO 3166 alpha-2 country prefix; anything else, or an unknown prefix, keeps "ESPAÑA".
        If reDosLetras.IsMatch(cif.Substring(0, 2)) Then
            Dim dtPais As DataTable = consultar("SELECT * FROM codigopaises WHERE iso3166_2='" & cif.Substring(0, 2) & "'", bdComunServer)
            If dtPais.Rows.Count > 0 Then
                strPais = dtPais.Rows(0)("pais")
            End If

        End If

        Return strPais

    End Function

    Friend Sub cargaPaises(txtpais As ComboBox)
        Dim dtPaises As DataTable = consultar("SELECT * FROM codigopaises", bdComunServer)
        txtpais.DataSource = dtPaises

        ' A column's Caption is its column name unless one was set, so the second column of
        ' codigopaises is shown.
        txtpais.DisplayMember = dtPaises.Columns(1).Caption.ToString
    End Sub
    Friend Sub cargarVias(txtVia As TextBox)
        Dim dtVias As DataTable = consultar("Select * FROM vias", bdComunServer)
        For Each v In dtVias.Rows
            txtVia.AutoCompleteCustomSource.Add(v("nombre"))
        Next
    End Sub

    Public Function formatoDDMM(ddmm As String, yyyy As String) As String
        ddmm = ddmm.Replace("/", "")
        ' Only the first four characters after removing slashes are used, so "05/12" or "0512"
        ' become "05/12".
        ddmm = Microsoft.VisualBasic.Mid(ddmm, 1, 2) & "/" & Microsoft.VisualBasic.Mid(ddmm, 3, 2)

        yyyy = yyyy.Replace("/", "")

        ' The year is only used to validate the date, for example to reject 29/02 in a non-leap
        ' year. It is not part of the result.
        If Not IsDate(ddmm & "/" & yyyy) Then
            MsgBox("La fecha introducida no es valida", MsgBoxStyle.Information, "Aviso")
            ddmm = ""
        End If

        Return ddmm
    End Function

    Function tipoCif(cif As String) As String
        Dim strTipoCif As String = "Persona fisica"

        ' An empty cif, a cif whose first character is a digit and an unlisted first letter all
        ' give "Persona fisica".
        If cif = "" Then
            Return strTipoCif
        End If

        Dim reDosLetras As New Regex("[A-Z][A-Z]")

        ' At least two characters are needed. Two uppercase letters at the start mean a foreign
        ' entity; otherwise the first letter selects the entity type. The Select Case is
        ' case-sensitive, so a lowercase letter matches no Case.
        If Not reDosLetras.IsMatch(cif.Substring(0, 2)) Then
            If Not IsNumeric(Left(cif, 1)) Then
                Select Case Left(cif, 1)
                    Case "A"
                        strTipoCif = "Sociedad anónima"
                    Case "B"
                        strTipoCif = "Sociedad de responsabilidad limitada"
                    Case "C"
                        strTipoCif = "Sociedad colectiva"
                    Case "D"
                        strTipoCif = "Sociedad comanditaria"
                    Case "E"
                        strTipoCif = "Comunidad de bienes"
                    Case "F"
                        strTipoCif = "Sociedad cooperativa"
                    Case "G"
                        strTipoCif = "Asociaciones"

                    Case "H"
                        strTipoCif = "Comunidad de propietarios"

                    Case "J"
                        strTipoCif = "Sociedades civiles"

                    Case "N"
                        strTipoCif = "Entidades extranjeras"

                    Case "W"
                        strTipoCif = "Establecimientos permanentes de entidades no residentes en territorio español"

                End Select

            End If
        Else
            strTipoCif = "Sociedad extranjera"
        End If

        Return strTipoCif
    End Function

    Public Function formatoCortoHora(hora As String) As String

        ' One or two digits are hours only: "9" becomes "0900" and "14" becomes "1400".
        Select Case hora.Length
            Case 1
                hora = "0" & hora & "00"

            Case 2
                hora = hora & "00"

        End Select

        Try
            Dim fechaDate As DateTime = DateTime.Parse(hora)
        Catch ex As Exception
            ' Text that does not parse as a time, such as "0900", gets a colon and becomes
            ' "09:00". Text that already parses, such as "9:30", is returned unchanged.
            hora = Mid(hora, 1, 2) & ":" & Mid(hora, 3, 2)
        End Try

        Return hora
    End Function

    ''' <summary>
    ''' Transforma los numeros a formato decimal como es el de la base de datos. (0.00) Admite solo enteros.
    ''' </summary>
    ''' <param name="numero">numero</param>
    ''' <returns></returns>
    Friend Function formatoDecimalDb(numero As String) As String
        If IsNothing(numero) Then numero = "0"

        ' Dots are removed as thousands separators and the comma becomes the decimal point:
        ' "1.234,56" becomes "1234.56".
        Dim strNumero As String = numero.Replace(".", "")
        strNumero = strNumero.Replace(",", ".")
        Return strNumero
    End Function

    ''' <summary>
    ''' Transforma la fecha al formato de fecha db yyyy-MM-dd
    ''' </summary>
    ''' <param name="strFecha">Fecha</param>
    ''' <returns></returns>
    Public Function formatoFechaDb(strFecha As String) As String
        If strFecha = "" Then
            Return ""
        End If

        ' CDate reads the text with the current culture, so dd/MM/yyyy input comes out as
        ' yyyy-MM-dd.
        Return Format(CDate(strFecha), "yyyy-MM-dd")
    End Function

    Friend Function cambiarPricioSinIva(importe As Double, iva As Double) As String
        Dim strImporte As Double = importe
        Dim divisorIva As Double = 1

        ' A zero amount or a zero rate keeps the divisor at 1. Otherwise 121 with a rate of 21 is
        ' divided by 1.21, which gives 100.
        If strImporte <> 0 And iva <> 0 Then
            divisorIva = 1 + (iva / 100)
        End If

        Return strImporte / divisorIva
    End Function

    ''' <summary>
    ''' Empty parts are skipped. The number follows ", ", the postal code follows "- ", the province
    ''' goes in parentheses, and the result keeps a trailing space. If every part is empty, Nothing
    ''' is returned.
    ''' </summary>
    Friend Function formatoDireccionLarga(via As String, direccion As String, numero As String, esc As String, piso As String, puerta As String, cp As String, municipio As String, provincia As String) As String
        Dim strDireccionLarga As String

        If via <> "" Then
            strDireccionLarga &= via & " "
        End If

        If direccion <> "" Then
            strDireccionLarga &= direccion
        End If

        If numero <> "" Then
            strDireccionLarga &= ", " & numero & " "
        End If

        If esc <> "" Then
            strDireccionLarga &= esc & " "
        End If

        If piso <> "" Then
            strDireccionLarga &= piso & " "
        End If

        If puerta <> "" Then
            strDireccionLarga &= puerta & " "
        End If

        If cp <> "" Then
            strDireccionLarga &= "- " & cp & " "
        End If

        If municipio <> "" Then
            strDireccionLarga &= municipio & " "
        End If

        If provincia <> "" Then
            strDireccionLarga &= "(" & provincia & ") "
        End If

        Return strDireccionLarga
    End Function

    Friend Function obtenerImagen(nombre_imagen As String) As Image
        Dim imagen As Image = Nothing
        Dim strRutaImagen As String = "https://repositorio.example/entorno_apps/app_imagenes/imagenes/"

        Try
            ' ...intenta cargar la imagen...
            Dim objetoWeb As New WebClient()
            ' Any download or decode failure falls to the Catch, so callers must handle a Nothing
            ' image.
            imagen = Image.FromStream(objetoWeb.OpenRead(strRutaImagen & nombre_imagen))
        Catch excepcion As Exception
            ' ...si ocurre algun error lo ignora
            imagen = Nothing
        End Try

        Return imagen
    End Function

    Friend Function CargarComboIvas(txtIva As ComboBox, fecha As Date) As ComboBox
        ' Takes the first VAT row whose desde/hasta range contains the date; Rows(0) throws if no
        ' row covers it.
        Dim drIva As DataRow = consultar("SELECT *  FROM ivas WHERE desde<='" & formatoFechaDb(fecha) & "' AND  hasta>='" & formatoFechaDb(fecha) & "'", bdComunServer).Rows(0)

        txtIva.Items.Clear()
        ' The blank first item lets the user choose no rate. The four rates follow in a fixed
        ' order, so item indexes 1 to 4 map to those columns.
        txtIva.Items.Add("")
        txtIva.Items.Add(drIva.Item("ivanormal"))
        txtIva.Items.Add(drIva.Item("ivareducido"))
        txtIva.Items.Add(drIva.Item("ivasuperreducido"))
        txtIva.Items.Add(drIva.Item("ivaenerigia"))

        Return txtIva
    End Function
    ''' <summary>
    ''' Transforma la fecha al formato de fecha y hora db yyyy-MM-dd H:mm:ss
    ''' </summary>
    ''' <param name="strFecha">Fecha</param>
    ''' <returns></returns>
    Public Function formatoFechaHoraDb(strFecha As Date) As String
        ' "H" gives the hour from 0 to 23 without a leading zero.
        Return Format(strFecha, "yyyy-MM-dd H:mm:ss")
    End Function

    Friend Function validarEmail(strEmail As String) As Boolean


        ' An empty address counts as valid, so the field is optional.
        If strEmail <> "" Then
            ' The regex accepts a quoted or dotted local part, and after the @ either a bracketed
            ' dotted IPv4 address or host labels ending in a 2 to 6 letter top-level domain.
            Dim strRegex As String = "^(?(" & Chr(34) & ")(" & Chr(34) & ".+?" & Chr(34) & "@)|(([0-9a-zA-Z]((\.(?!\.))|[-!#\$%&'\*\+/=\?\^`\{\}\|~\w])*)(?<=[0-9a-zA-Z])@))(?(\[)(\[(\d{1,3}\.){3}\d{1,3}\])|(([0-9a-zA-Z][-\w]*[0-9a-zA-Z]\.)+[a-zA-Z]{2,6}))$"
            Return Regex.IsMatch(strEmail, strRegex)
        Else
            Return True
        End If
    End Function

    ''' <summary>
    ''' Fills txtDesde and txtHasta with the first and last day (dd/MM, the year is shown apart) of
    ''' the month or quarter chosen in txtMes; ejercicio decides the end of February. The empty item
    ''' leaves both boxes as they are.
    ''' </summary>
    Friend Sub FECHASDEMES(txtMes As ComboBox, txtDesde As TextBox, txtHasta As TextBox, ejercicio As Integer)
        Dim meses() As String = {"Enero", "Febrero", "Marzo", "Abril", "Mayo", "Junio", "Julio", "Agosto", "Septiembre", "Octubre", "Noviembre", "Diciembre"}
        Dim mesDesde, mesHasta As Integer

        If txtMes.Text = "" Then Exit Sub

        If txtMes.Text.EndsWith("Trimestre") Then
            ' "2º Trimestre" gives months 4 to 6.
            mesHasta = CInt(txtMes.Text.Substring(0, 1)) * 3
            mesDesde = mesHasta - 2
        Else
            ' IndexOf is zero-based, so "Enero" gives 0 and month 1.
            mesDesde = Array.IndexOf(meses, txtMes.Text) + 1
            mesHasta = mesDesde
        End If

        txtDesde.Text = "01/" & Format(mesDesde, "00")
        ' DaysInMonth uses the ejercicio, so "Febrero" ends on "29/02" in 2024 and on "28/02" in
        ' 2025.
        txtHasta.Text = Format(Date.DaysInMonth(ejercicio, mesHasta), "00") & "/" & Format(mesHasta, "00")
    End Sub
End Module
