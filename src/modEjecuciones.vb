' Startup and shared helpers. main stops if another copy of the executable is running, hooks an
' idle handler that repairs windows after modal dialogs, opens the app and server connections, and
' runs the main form. The tax helpers each fetch the row of ivas or retenciones whose desde–hasta
' range contains the given date, read through consultar on bdComunServer. They then map a rate
' name to its stored value, or a stored value to its name or surcharge. guardarDatos inserts or
' updates a party by cif, and the last two functions build a validation URL and write text as a QR
' image.
Imports System.Net.Mail
Imports MessagingToolkit.QRCode.Codec
Imports MySql.Data.MySqlClient

Module modEjecuciones
    Public NOMBREAPP As String = "MilaLia"

    Public RWCONTROL As DataRow
    Public VERIFACTU As Boolean = False

    Public tipoConexion As String = ""
    Sub main()
        Dim strNombreEXE As String
        strNombreEXE = System.Diagnostics.Process.GetCurrentProcess().MainModule.ModuleName
        Dim nombreAplicacionCompleto As String = System.IO.Path.GetFileNameWithoutExtension(strNombreEXE)

        ' The count includes this process, so more than one means another instance already runs,
        ' and End quits before any connection is opened.
        If System.Diagnostics.Process.GetProcessesByName(nombreAplicacionCompleto).Length > 1 Then
            End
        End If
        ' Registered before Application.Run, so the handler runs every time the message queue
        ' empties, including while modal dialogs run their own loops.
        AddHandler Application.Idle, AddressOf rehabilitarVentanas
        modConexionApp.conexionBdApp()
        modConexionServer.conectar()
        Application.Run(frmPrincipal)
    End Sub

    ''' <summary>
    ''' Mono deja deshabilitadas las ventanas de debajo cuando un diálogo modal se cierra con
    ''' Me.Dispose() en lugar de Close. Con la cola libre se habilitan de nuevo las que no quedan
    ''' bajo el último diálogo modal abierto. Y si el diálogo se liberó desde otro abierto encima
    ''' (frmMensaje llamando a eliminar), su bucle modal no acaba nunca: se le da en su lugar una
    ''' ventana oculta, que Mono toma por cerrada, y el ShowDialog vuelve.
    ''' </summary>
    Private Sub rehabilitarVentanas(sender As Object, e As EventArgs)
        Dim ventanas As List(Of Form) = Application.OpenForms.Cast(Of Form)().ToList()
        ' FindLastIndex gives -1 when no form is modal, and Max turns that into 0 so every open
        ' form is re-enabled. With [principal, dialog (modal), child], desde is 1, so dialog and
        ' child are enabled and principal stays disabled underneath.
        Dim desde As Integer = Math.Max(0, ventanas.FindLastIndex(Function(f) f.Modal))
        For i As Integer = desde To ventanas.Count - 1
            If Not ventanas(i).Enabled Then ventanas(i).Enabled = True
        Next

        ' GetNestedType returns Nothing where this internal type does not exist, and the repair
        ' below is then skipped.
        Dim tipoHilo As Type = GetType(Application).GetNestedType("MWFThread", Reflection.BindingFlags.NonPublic)
        If tipoHilo Is Nothing Then Exit Sub
        Dim miembros = Reflection.BindingFlags.Public Or Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Static Or Reflection.BindingFlags.Instance
        ' Current is static and read with no target; Context is then read from that thread object.
        Dim hilo As Object = tipoHilo.GetProperty("Current", miembros).GetValue(Nothing)
        Dim contexto As ApplicationContext = tipoHilo.GetProperty("Context", miembros).GetValue(hilo)
        ' A disposed MainForm here means the modal loop is still waiting on a form that is already
        ' gone.
        If contexto IsNot Nothing AndAlso contexto.MainForm IsNot Nothing AndAlso contexto.MainForm.IsDisposed Then
            Dim sustituto As New Form
            ' Reading Handle forces the substitute's window to be created without showing it, so
            ' the loop sees an existing hidden window.
            Dim ventanaCreada As IntPtr = sustituto.Handle
            contexto.MainForm = sustituto
            ' Posting an empty delegate wakes the message loop so it re-checks its MainForm and
            ' returns; it needs at least one open form to post through.
            If ventanas.Count > 0 Then ventanas(0).BeginInvoke(New MethodInvoker(Sub() Return))
        End If
    End Sub

    ''' <summary>
    ''' Nothing becomes an empty string; anything else is escaped so it can sit inside the
    ''' single-quoted literals built below.
    ''' </summary>
    Private Function textoSql(valor As String) As String
        If valor Is Nothing Then Return ""
        Return MySqlHelper.EscapeString(valor)
    End Function

    Public Function ivaValor(tipoIva As String, fecha As String) As String
        ' The same date bounds both columns, selecting the row whose range includes it; if no row
        ' matches, Rows(0) throws.
        Dim RWFICHA As DataRow = consultar("SELECT *  FROM ivas WHERE desde<='" & textoSql(fecha) & "' AND  hasta>='" & textoSql(fecha) & "'", bdComunServer).Rows(0)
        Dim resultado As String
        ' EXENTO yields an empty string, while an unknown name hits Case Else and returns Nothing.
        Select Case tipoIva
            Case "GENERAL"
                resultado = RWFICHA("ivanormal")
            Case "REDUCIDO"
                resultado = RWFICHA("ivareducido")
            Case "SUPERREDUCIDO"
                resultado = RWFICHA("ivasuperreducido")
            Case "ENERGIA"
                resultado = RWFICHA("ivaenerigia")
            Case "EXENTO"
                resultado = ""
            Case Else
        End Select
        Return resultado
    End Function

    Public Function ivaTipo(valorIva As String, fecha As String)
        Dim RWFICHA As DataRow = consultar("SELECT *  FROM ivas WHERE desde<='" & textoSql(fecha) & "' AND  hasta>='" & textoSql(fecha) & "'", bdComunServer).Rows(0)

        Try
            ' Cases are tried in order and the first equal column wins. If ivanormal holds 21 and
            ' valorIva is "21", the result is GENERAL. No match returns Nothing. The query sits
            ' outside the Try, so a missing row still reaches the caller.
            Select Case valorIva
                Case RWFICHA("ivanormal")
                    Return "GENERAL"
                Case RWFICHA("ivareducido")
                    Return "REDUCIDO"
                Case RWFICHA("ivasuperreducido")
                    Return "SUPERREDUCIDO"
                Case RWFICHA("ivaenerigia")
                    Return "ENERGIA"
            End Select
        Catch ex As Exception
            ' Any exception thrown while comparing gives EXENTO.
            Return "EXENTO"
        End Try
    End Function


    ''' <summary>
    ''' Only three rates have a surcharge column, so a value equal only to ivaenerigia matches
    ''' nothing and returns Nothing.
    ''' </summary>
    Public Function recargoValor(valorIva As Double, fecha As String)
        Dim RWFICHA As DataRow = consultar("SELECT *  FROM ivas WHERE desde<='" & textoSql(fecha) & "' AND  hasta>='" & textoSql(fecha) & "'", bdComunServer).Rows(0)

        Try
            Select Case valorIva
                Case RWFICHA("ivanormal")
                    Return RWFICHA("renormal")
                Case RWFICHA("ivareducido")
                    Return RWFICHA("rereducido")
                Case RWFICHA("ivasuperreducido")
                    Return RWFICHA("resuperreducido")
            End Select
        Catch ex As Exception
            ' A failed comparison returns an empty string rather than a surcharge.
            Return ""
        End Try
    End Function
    Public Function retencionValor(tipoRetencion As String, fecha As String) As String
        Dim RWFICHA As DataRow = consultar("SELECT *  FROM retenciones WHERE desde<='" & textoSql(fecha) & "' AND  hasta>='" & textoSql(fecha) & "'", bdComunServer).Rows(0)
        Dim resultado As String
        Select Case tipoRetencion
            Case "PROFESIONALES"
                resultado = RWFICHA("profesionales")

            Case "NUEVAACTIVIDAD"
                resultado = RWFICHA("nuevaactividad")

            Case "ARRENDAMIENTOINMUEBLES"
                resultado = RWFICHA("arrendamientoinmuebles")

            ' An empty type means no retention and returns an empty string; other unknown names
            ' return Nothing.
            Case ""
                resultado = ""
            Case Else
        End Select
        Return resultado
    End Function

    Public Function retencionTipo(valorRetencion As String, fecha As String)
        Try
            ' Unlike ivaTipo, the query is inside the Try, so a date with no matching row also
            ' returns an empty string.
            Dim RWFICHA As DataRow = consultar("SELECT *  FROM retenciones WHERE desde<='" & textoSql(fecha) & "' AND  hasta>='" & textoSql(fecha) & "'", bdComunServer).Rows(0)
            Select Case valorRetencion
                Case RWFICHA("profesionales")
                    Return "PROFESIONALES"
                Case RWFICHA("nuevaactividad")
                    Return "NUEVAACTIVIDAD"
                Case RWFICHA("arrendamientoinmuebles")
                    Return "ARRENDAMIENTOINMUEBLES"
            End Select
        Catch ex As Exception
            Return ""
        End Try
    End Function

    Public Sub guardarDatos(nombre As String, apellido1 As String, apellido2 As String, via As String, direccion As String, numero As String, escalera As String, piso As String, puerta As String, codigopostal As String, poblacion As String, provincia As String, pais As String, cif As String, telefono As String, telefono2 As String, fax As String, email As String)
        ' cif is the match key: with no row it inserts, otherwise it updates every row with that
        ' cif and leaves cif itself unchanged.
        If consultar("SELECT * FROM datos WHERE cif='" & textoSql(cif) & "'", bdComunServer).Rows.Count = 0 Then
            execSql("INSERT INTO datos (nombre, apellido1, apellido2, via, direccion, numero, escalera, piso, puerta, codigopostal, poblacion, provincia, pais, cif, telefono,telefono2, fax,  email)VALUES ('" & textoSql(nombre) & "', '" & textoSql(apellido1) & "', '" & textoSql(apellido2) & "', '" & textoSql(via) & "', '" & textoSql(direccion) & "', '" & textoSql(numero) & "', '" & textoSql(escalera) & "', '" & textoSql(piso) & "', '" & textoSql(puerta) & "', '" & textoSql(codigopostal) & "', '" & textoSql(poblacion) & "', '" & textoSql(provincia) & "', '" & textoSql(pais) & "', '" & textoSql(cif) & "', '" & textoSql(telefono) & "', '" & textoSql(telefono2) & "', '" & textoSql(fax) & "','" & textoSql(email) & "')", bdComunServer)
        Else
            execSql("UPDATE datos SET nombre='" & textoSql(nombre) & "', apellido1='" & textoSql(apellido1) & "', apellido2='" & textoSql(apellido2) & "', via='" & textoSql(via) & "', direccion='" & textoSql(direccion) & "', numero='" & textoSql(numero) & "', escalera='" & textoSql(escalera) & "', piso='" & textoSql(piso) & "', puerta='" & textoSql(puerta) & "', codigopostal='" & textoSql(codigopostal) & "', poblacion='" & textoSql(poblacion) & "', provincia='" & textoSql(provincia) & "', pais= '" & textoSql(pais) & "', telefono='" & textoSql(telefono) & "', telefono2='" & textoSql(telefono2) & "', fax='" & textoSql(fax) & "',  email='" & textoSql(email) & "' " & "WHERE cif='" & textoSql(cif) & "'", bdComunServer)
        End If
    End Sub

    ''' <summary>
    ''' Each value is appended exactly as given, with no URL encoding, after a fixed base address.
    ''' </summary>
    Friend Function urlVerifactu(nif As String, numSerie As String, fecha As String, importeDb As String) As String
        Dim url As String = "https://www1.agenciatributaria.gob.es/wlpl/TIKE-CONT/ValidarQR?"
        url &= $"nif={nif}"
        url &= $"&numserie={numSerie}"
        url &= $"&fecha={fecha}"
        url &= $"&importe={importeDb}"
        Return url
    End Function

    Function GuardarQR(texto As String) As String
        Dim rutaQr As String = My.Computer.FileSystem.SpecialDirectories.Temp & "\QRimg"
        Dim encoder As New MessagingToolkit.QRCode.Codec.QRCodeEncoder()
        encoder.QRCodeScale = 4
        ' Encode returns the image in memory; it is written to disk below.
        Dim qrImage As Bitmap = encoder.Encode(texto)

        ' rutaQr is the file path itself. Only Temp is created if missing, and the PNG is
        ' written to a file named QRimg with no extension. Each call overwrites that same file.
        Dim directorio As String = IO.Path.GetDirectoryName(rutaQr)
        If Not IO.Directory.Exists(directorio) Then
            IO.Directory.CreateDirectory(directorio)
        End If

        qrImage.Save(rutaQr, System.Drawing.Imaging.ImageFormat.Png)
        ' The bitmap is released once saved; callers only get the file path.
        qrImage.Dispose()
        ' Every call returns the same path, so a later call replaces the image an earlier caller
        ' was given.
        Return rutaQr

    End Function

End Module
