' Sustituto del servicio web VERI*FACTU de la AEAT (SistemaFacturacion/VerifactuSOAP), que no se
' alcanza desde aquí. Escucha en http://127.0.0.1:<MILALIA_PUERTO_AEAT, 8081 si no hay>/ el
' RegFactuSistemaFacturacion que envía modClienteAeat, vuelve a calcular la huella de cada
' RegistroAlta con la regla de VERI*FACTU, comprueba que su RegistroAnterior es el último registro
' aceptado de ese NIF y contesta con la RespuestaRegFactuSistemaFacturacion que lee
' modVerifactu.procesarRespuestaAeat. Un cuerpo que no puede leer recibe un SOAP Fault.
' Va en HTTP sin TLS: el certificado que adjunta el cliente no llega, y el presentador es el
' obligado de la cabecera. El último registro aceptado de cada NIF se guarda en <carpeta>/<NIF>.txt
' (número, fecha de expedición y huella); la carpeta es el primer argumento.
Imports System.IO
Imports System.Net
Imports System.Security.Cryptography
Imports System.Text
Imports System.Xml

Module ServidorAeat
    Const NS_SOAP As String = "http://schemas.xmlsoap.org/soap/envelope/"
    Const NS_LR As String = "https://www2.agenciatributaria.gob.es/static_files/common/internet/dep/aplicaciones/es/aeat/tike/cont/ws/SuministroLR.xsd"
    Const NS_INFO As String = "https://www2.agenciatributaria.gob.es/static_files/common/internet/dep/aplicaciones/es/aeat/tike/cont/ws/SuministroInformacion.xsd"
    Const NS_RESPUESTA As String = "https://www2.agenciatributaria.gob.es/static_files/common/internet/dep/aplicaciones/es/aeat/tike/cont/ws/RespuestaSuministro.xsd"

    Private carpeta As String

    ' Lo que se lee de un RegistroAlta para calcular su huella y encadenarlo.
    Private Class Registro
        Public IdEmisor, NumSerie, Fecha, Tipo, CuotaTotal, ImporteTotal, FechaHoraHuso, Huella As String
        Public NumSerieAnterior, FechaAnterior As String
        Public HuellaAnterior As String = ""
    End Class

    ' Resultado de un registro: sin código, aceptado.
    Private Class Linea
        Public IdEmisor, NumSerie, Fecha As String
        Public Codigo As String = ""
        Public Descripcion As String = ""
    End Class

    Sub Main(args As String())
        carpeta = If(args.Length > 0, args(0), "aeat")
        Directory.CreateDirectory(carpeta)
        Dim puerto As String = If(Environment.GetEnvironmentVariable("MILALIA_PUERTO_AEAT"), "8081")
        Dim escucha As New HttpListener
        escucha.Prefixes.Add("http://127.0.0.1:" & puerto & "/")
        escucha.Start()
        Console.WriteLine("AEAT escuchando en 127.0.0.1:" & puerto)
        Do
            Dim contexto = escucha.GetContext()
            Dim cuerpo As String
            Using lector As New StreamReader(contexto.Request.InputStream, Encoding.UTF8)
                cuerpo = lector.ReadToEnd()
            End Using
            Dim respuesta As Byte()
            Try
                respuesta = Responder(cuerpo)
                contexto.Response.StatusCode = 200
            Catch ex As Exception
                ' SOAP 1.1: un Fault va con el estado HTTP 500.
                Console.WriteLine("Fault: " & ex.Message)
                respuesta = Fault("No se puede leer la petición: " & ex.Message)
                contexto.Response.StatusCode = 500
            End Try
            contexto.Response.ContentType = "text/xml; charset=utf-8"
            contexto.Response.ContentLength64 = respuesta.Length
            contexto.Response.OutputStream.Write(respuesta, 0, respuesta.Length)
            contexto.Response.Close()
        Loop
    End Sub

    Private Function Responder(cuerpo As String) As Byte()
        Dim doc As New XmlDocument
        doc.LoadXml(cuerpo)
        Dim ns As New XmlNamespaceManager(doc.NameTable)
        ns.AddNamespace("soapenv", NS_SOAP)
        ns.AddNamespace("sum", NS_LR)
        ns.AddNamespace("sum1", NS_INFO)
        Dim peticion = doc.SelectSingleNode("/soapenv:Envelope/soapenv:Body/sum:RegFactuSistemaFacturacion", ns)
        If peticion Is Nothing Then Throw New InvalidDataException("no hay RegFactuSistemaFacturacion")
        Dim nifPresentador = Campo(peticion, "sum:Cabecera/sum1:ObligadoEmision/sum1:NIF", ns)
        Dim altas = peticion.SelectNodes("sum:RegistroFactura/sum1:RegistroAlta", ns)
        If altas.Count = 0 Then Throw New InvalidDataException("no hay RegistroAlta")

        ' Se leen todos antes de registrar ninguno: un registro al que le falta un campo rechaza el envío.
        Dim registros As New List(Of Registro)
        For Each alta As XmlNode In altas
            Dim r As New Registro With {
                .IdEmisor = Campo(alta, "sum1:IDFactura/sum1:IDEmisorFactura", ns),
                .NumSerie = Campo(alta, "sum1:IDFactura/sum1:NumSerieFactura", ns),
                .Fecha = Campo(alta, "sum1:IDFactura/sum1:FechaExpedicionFactura", ns),
                .Tipo = Campo(alta, "sum1:TipoFactura", ns),
                .CuotaTotal = Campo(alta, "sum1:CuotaTotal", ns),
                .ImporteTotal = Campo(alta, "sum1:ImporteTotal", ns),
                .FechaHoraHuso = Campo(alta, "sum1:FechaHoraHusoGenRegistro", ns),
                .Huella = Campo(alta, "sum1:Huella", ns)}
            Dim anterior = alta.SelectSingleNode("sum1:Encadenamiento/sum1:RegistroAnterior", ns)
            If anterior IsNot Nothing Then
                r.NumSerieAnterior = Campo(anterior, "sum1:NumSerieFactura", ns)
                r.FechaAnterior = Campo(anterior, "sum1:FechaExpedicionFactura", ns)
                r.HuellaAnterior = Campo(anterior, "sum1:Huella", ns)
            ElseIf Campo(alta, "sum1:Encadenamiento/sum1:PrimerRegistro", ns) <> "S" Then
                Throw New InvalidDataException("Encadenamiento sin RegistroAnterior ni PrimerRegistro")
            End If
            registros.Add(r)
        Next
        Dim lineas = registros.Select(Function(r) Registrar(r)).ToList()
        Return Respuesta(nifPresentador, lineas)
    End Function

    ''' <summary>
    ''' Un registro sin huella anterior (o PrimerRegistro) empieza la cadena de su NIF; uno con huella
    ''' anterior debe seguir al último aceptado, y su huella se calcula con la que la AEAT tiene de
    ''' aquel. Si cuadra, pasa a ser el último aceptado.
    ''' </summary>
    Private Function Registrar(r As Registro) As Linea
        Dim linea As New Linea With {.IdEmisor = r.IdEmisor, .NumSerie = r.NumSerie, .Fecha = r.Fecha}
        Dim fichero = Path.Combine(carpeta, r.IdEmisor & ".txt")
        Dim huellaAnterior As String = ""
        If r.HuellaAnterior <> "" Then
            Dim ultimo As String() = If(File.Exists(fichero), File.ReadAllLines(fichero), Nothing)
            If ultimo Is Nothing OrElse ultimo(0) <> r.NumSerieAnterior OrElse ultimo(1) <> r.FechaAnterior Then
                linea.Codigo = "1100"
                linea.Descripcion = "Valor o tipo incorrecto del campo: RegistroAnterior"
                Return linea
            End If
            huellaAnterior = ultimo(2)
        End If
        Dim calculada = Huella(r.IdEmisor, r.NumSerie, r.Fecha, r.Tipo, r.CuotaTotal, r.ImporteTotal, huellaAnterior, r.FechaHoraHuso)
        If calculada <> r.Huella.ToUpper() Then
            linea.Codigo = "2000"
            linea.Descripcion = "El cálculo de la huella suministrada es incorrecta. Huella calculada: " & calculada
            Return linea
        End If
        File.WriteAllLines(fichero, {r.NumSerie, r.Fecha, calculada})
        Console.WriteLine("Aceptado " & r.IdEmisor & " " & r.NumSerie & " " & calculada)
        Return linea
    End Function

    ' Huella del registro de alta: SHA-256 en hexadecimal mayúsculas del texto UTF-8
    ' campo=valor unidos con &, en este orden y con los valores tal como van en el registro.
    Private Function Huella(idEmisor As String, numSerie As String, fecha As String, tipo As String, cuotaTotal As String,
                            importeTotal As String, huellaAnterior As String, fechaHoraHuso As String) As String
        Dim texto = "IDEmisorFactura=" & idEmisor & "&NumSerieFactura=" & numSerie & "&FechaExpedicionFactura=" & fecha &
                    "&TipoFactura=" & tipo & "&CuotaTotal=" & cuotaTotal & "&ImporteTotal=" & importeTotal &
                    "&Huella=" & huellaAnterior & "&FechaHoraHusoGenRegistro=" & fechaHoraHuso
        Using sha = SHA256.Create()
            Return String.Concat(sha.ComputeHash(Encoding.UTF8.GetBytes(texto)).Select(Function(b) b.ToString("X2")))
        End Using
    End Function

    Private Function Campo(nodo As XmlNode, ruta As String, ns As XmlNamespaceManager) As String
        Dim hallado = nodo.SelectSingleNode(ruta, ns)
        If hallado Is Nothing Then Throw New InvalidDataException("falta " & ruta)
        Return hallado.InnerText.Trim()
    End Function

    Private Function Respuesta(nifPresentador As String, lineas As List(Of Linea)) As Byte()
        Dim aceptadas = lineas.Where(Function(l) l.Codigo = "").Count()
        Dim estadoEnvio = If(aceptadas = lineas.Count, "Correcto", If(aceptadas = 0, "Incorrecto", "ParcialmenteCorrecto"))
        Return Escribir(Sub(x)
                            x.WriteStartElement("tikR", "RespuestaRegFactuSistemaFacturacion", NS_RESPUESTA)
                            x.WriteAttributeString("xmlns", "tik", Nothing, NS_INFO)
                            ' El código seguro de verificación solo se da cuando queda algo registrado.
                            If aceptadas > 0 Then x.WriteElementString("tikR", "CSV", NS_RESPUESTA, "A-" & Guid.NewGuid().ToString("N").Substring(0, 14).ToUpper())
                            x.WriteStartElement("tikR", "DatosPresentacion", NS_RESPUESTA)
                            x.WriteElementString("tik", "NIFPresentador", NS_INFO, nifPresentador)
                            x.WriteElementString("tik", "TimestampPresentacion", NS_INFO, DateTimeOffset.Now.ToString("yyyy-MM-ddTHH:mm:sszzz"))
                            x.WriteEndElement()
                            x.WriteElementString("tikR", "EstadoEnvio", NS_RESPUESTA, estadoEnvio)
                            For Each l In lineas
                                x.WriteStartElement("tikR", "RespuestaLinea", NS_RESPUESTA)
                                x.WriteStartElement("tikR", "IDFactura", NS_RESPUESTA)
                                x.WriteElementString("tik", "IDEmisorFactura", NS_INFO, l.IdEmisor)
                                x.WriteElementString("tik", "NumSerieFactura", NS_INFO, l.NumSerie)
                                x.WriteElementString("tik", "FechaExpedicionFactura", NS_INFO, l.Fecha)
                                x.WriteEndElement()
                                x.WriteElementString("tikR", "EstadoRegistro", NS_RESPUESTA, If(l.Codigo = "", "Correcto", "Incorrecto"))
                                If l.Codigo <> "" Then
                                    x.WriteElementString("tikR", "CodigoErrorRegistro", NS_RESPUESTA, l.Codigo)
                                    x.WriteElementString("tikR", "DescripcionErrorRegistro", NS_RESPUESTA, l.Descripcion)
                                End If
                                x.WriteEndElement()
                            Next
                            x.WriteEndElement()
                        End Sub)
    End Function

    Private Function Fault(texto As String) As Byte()
        Return Escribir(Sub(x)
                            x.WriteStartElement("env", "Fault", NS_SOAP)
                            x.WriteElementString("faultcode", "env:Client")
                            x.WriteElementString("faultstring", texto)
                            x.WriteEndElement()
                        End Sub)
    End Function

    ' Sobre SOAP en UTF-8 con el cuerpo que escribe contenido.
    Private Function Escribir(contenido As Action(Of XmlWriter)) As Byte()
        Using ms As New MemoryStream
            Using x = XmlWriter.Create(ms, New XmlWriterSettings With {.Encoding = New UTF8Encoding(False), .Indent = True})
                x.WriteStartElement("env", "Envelope", NS_SOAP)
                x.WriteStartElement("env", "Body", NS_SOAP)
                contenido(x)
                x.WriteEndElement()
                x.WriteEndElement()
            End Using
            Return ms.ToArray()
        End Using
    End Function
End Module
