' Registers one invoice with the AEAT Verifactu service and records the outcome on the invoice
' row. emitirFacturas opens an XML writer on verifactu.xml beside the executable and writes the
' SOAP envelope and the header. It then calls registroFactura, which writes the RegistroAlta
' record into the same open writer and returns its SHA-256 fingerprint, built by generarHuella and
' getHashVerifactu. After the file is closed, it is posted with the company certificate.
' procesarRespuestaAeat turns the reply into CRLF-separated "Factura:", "Estado:" and "Error:"
' lines, which emitirFacturas parses and stores. Each record is chained to the invoice with the
' latest fechaHoraGenRegistro, the column this flow stamps at the end.
Imports System.Security.Cryptography
Imports System.Text
Imports System.Xml
Imports MySql.Data.MySqlClient

Module modVerifactu

    ''' <summary>
    ''' Requires that an ing_facturas row with this id exists, because Rows(0) throws otherwise.
    ''' modComunes.RWEMPRESA must also already hold the company row.
    ''' </summary>
    Friend Sub emitirFacturas(idFactura As Integer)
        Dim rwFactura As DataRow

        'Definimos la ruta dónde almacenaremos el archivo XML
        Dim ficheroXML As String = My.Application.Info.DirectoryPath & "\verifactu.xml"
        'definimos tag con la versión del documento XML
        Dim version As String = "1.0"
        ' The company cif serves three purposes: it is the IDEmisorFactura in the record and
        ' fingerprint, and it is the subject text used to find the client certificate.
        Dim iDEmisorFactura As String = modComunes.RWEMPRESA("cif")
        ' The name parts are joined with single spaces and only the ends are trimmed. For example,
        ' "Ana", "" and "Ruiz" give "Ana  Ruiz", with the double space kept.
        Dim nombreRazonEmisor As String = CType((modComunes.RWEMPRESA("nombre") & " " & modComunes.RWEMPRESA("apellido1") & " " & modComunes.RWEMPRESA("apellido2")).ToString.Trim, String)

        rwFactura = modConexionServer.consultar("SELECT * FROM ing_facturas WHERE id=" & idFactura & "", modConexionServer.bdEmpresaServer).Rows(0)


        Dim nombreRazonSistemasInformatico As String = "VALDENOR SISTEMAS, S.L."
        Dim nifSistemasInformatico As String = "B00000000"
        Dim nombreSistemaInformatico As String = "MILALIA"
        Dim idSistemaInformatico As String = "02"
        Dim versionSistemaInformatico As String = modEjecuciones.RWCONTROL("version")
        ' With implicit conversion, the integer 0 becomes the string "0", which is written to
        ' NumeroInstalacion.
        Dim numeroInstalacion As String = 0

        ' The writer recreates the file on every call, so the file only ever holds the most recent
        ' envelope.
        Dim documentoXml As New XmlTextWriter(ficheroXML, Encoding.UTF8)
        documentoXml.Formatting = Formatting.Indented
        Dim huella As String = ""

        With documentoXml
            'Escribimos el tag de apertura del documento XML
            .WriteStartDocument(True)
            'Escribimos el tag de apertura del root document
            .WriteStartElement("soapenv:Envelope")
            'Escribimos el atributo más importante, que será el encargado de definir el tema a tratar
            .WriteAttributeString("xmlns:soapenv", "http://schemas.xmlsoap.org/soap/envelope/")
            .WriteAttributeString("xmlns:sum", "https://www2.agenciatributaria.gob.es/static_files/common/internet/dep/aplicaciones/es/aeat/tike/cont/ws/SuministroLR.xsd")
            .WriteAttributeString("xmlns:sum1", "https://www2.agenciatributaria.gob.es/static_files/common/internet/dep/aplicaciones/es/aeat/tike/cont/ws/SuministroInformacion.xsd")
            .WriteAttributeString("xmlns:xd", "http://www.w3.org/2000/09/xmldsig#")

            ' ---------------------------------------------------------
            .WriteStartElement("soapenv:Header")
            ' The SOAP header is written as an empty element.
            .WriteEndElement() ' Cerrar cabecera
            ' ---------------------------------------------------------
            .WriteStartElement("soapenv:Body")
            .WriteStartElement("sum:RegFactuSistemaFacturacion")
            ' ---------------------------------------------------------

            .WriteStartElement("sum:Cabecera")
            .WriteStartElement("sum1:ObligadoEmision")
            .WriteElementString("sum1:NombreRazon", nombreRazonEmisor)
            .WriteElementString("sum1:NIF", modComunes.RWEMPRESA("cif"))
            .WriteEndElement()
            .WriteEndElement()
            ' Must be called while RegFactuSistemaFacturacion is still open, because
            ' registroFactura writes its elements at the writer's current position. The returned
            ' fingerprint is what gets stored in huellaVerifactu.
            huella = registroFactura(documentoXml, version, iDEmisorFactura, rwFactura, nombreRazonEmisor, nombreRazonSistemasInformatico, nifSistemasInformatico, nombreSistemaInformatico, idSistemaInformatico, versionSistemaInformatico, numeroInstalacion)


            .WriteEndElement() ' Cerramos RegFactuSistemaFacturacion
            .WriteEndElement() ' Cerramos Body
            .WriteEndElement() '  Cerramos Envelope


            'Cerramos el documento de forma obligatoria
            .WriteEndDocument()
        End With
        'Lo escribimos a disco y cerramos el documento
        documentoXml.Flush()
        ' The file has to be flushed and closed before sending, because
        ' EnviarSolicitudConCertificado reads it back from disk.
        documentoXml.Close()

        Dim respuestaSolicitudAeat As String = modClienteAeat.EnviarSolicitudConCertificado(ficheroXML, My.Settings.urlVerifactu, iDEmisorFactura)
        Dim estadoEnvio As String = procesarRespuestaAeat(respuestaSolicitudAeat)

        ' Splits on CRLF, the separator procesarRespuestaAeat uses between its lines, and drops
        ' empty entries.
        Dim lineas = estadoEnvio.Split(New String() {vbCrLf}, StringSplitOptions.RemoveEmptyEntries)

        ' Variables para almacenar los resultados
        Dim numeroFactura As String = ""
        Dim estado As String = ""
        Dim errorRegistro As String = ""

        ' Procesar cada línea y extraer la información importante
        For Each linea As String In lineas
            ' Only exact prefixes match. "Estado del envío: ..." is not read as the state, because
            ' "Estado" is followed by a space instead of a colon. If the reply has several invoice
            ' lines, the last one wins.
            If linea.StartsWith("Factura:") Then
                numeroFactura = linea.Replace("Factura:", "").Trim()
            ElseIf linea.StartsWith("Estado:") Then
                estado = linea.Replace("Estado:", "").Trim()
            ElseIf linea.StartsWith("Error:") Then
                errorRegistro = linea.Replace("Error:", "").Trim()
            End If
        Next

        ' Almacenar la información extraída aquí (base de datos)
        modConexionServer.execSql("UPDATE ing_facturas SET huellaVerifactu='" & MySqlHelper.EscapeString(huella) & "', estadoVerifactu='" & MySqlHelper.EscapeString(estado) & "', errorVerifactu='" & MySqlHelper.EscapeString(errorRegistro) & "', fechaHoraGenRegistro='" & modFunciones_comunes.formatoFechaHoraDb(Date.Now) & "' WHERE id=" & idFactura, modConexionServer.bdEmpresaServer)

    End Sub

    ''' <summary>
    ''' Writes RegistroFactura/RegistroAlta for one invoice into the caller's open writer and
    ''' returns the record's fingerprint. The return value is assigned through the function name
    ''' inside the With block. The issue date, the registration timestamp and the two-decimal
    ''' amounts are each computed once, so the XML and the fingerprint see identical text.
    ''' </summary>
    Private Function registroFactura(ByVal documentoXml As XmlTextWriter, ByVal versionEsquema As String, _
                                    iDEmisorFactura As String,
                                    rwFactura As DataRow,
                                        nombreRazonEmisor As String,
                                        nombreRazonSistemasInformatico As String, _
                                        nifSistemasInformatico As String, _
                                       nombreSistemaInformatico As String, _
                                        idSistemaInformatico As String, _
                                        versionSistemaInformatico As String, _
                                        numeroInstalacion As String) As String
        Dim huella As String = ""
        Dim numeroFactura As String = rwFactura("numero")
        ' Issue date is written as two-digit day, two-digit month and four-digit year separated by
        ' hyphens. The same string goes into FechaExpedicionFactura and into the fingerprint.
        Dim FechaExpedicionFactura As String = Convert.ToDateTime(rwFactura("fecha")).ToString("dd-MM-yyyy")
        Dim tipoFactura As String = "F2"
        Dim descripcionOperacion As String = "Servicio de restauración"
        Dim fechaHuso As DateTimeOffset = DateTimeOffset.Now
        ' The "zzz" format adds the local UTC offset, such as +01:00. This single value is used
        ' both in FechaHoraHusoGenRegistro and in the fingerprint.
        Dim fechaHoraHusoGenRegistro As String = fechaHuso.ToString("yyyy-MM-ddTHH:mm:sszzz")
        Dim idCliente As Integer = 1
        ' An invoice with idcliente 0 is reported with client 1 as the recipient.
        If rwFactura("idcliente") <> 0 Then idCliente = rwFactura("idcliente")
        ' The client row must exist, because Rows(0) throws otherwise.
        Dim rwCliente As DataRow = modConexionServer.consultar("SELECT * FROM ing_clientes WHERE id=" & idCliente & "", modConexionServer.bdEmpresaServer).Rows(0)

        Dim nombreRazonCliente As String = (rwCliente("nombre") & " " & rwCliente("apellido1") & " " & rwCliente("apellido2")).ToString.Trim
        Dim nifCliente As String = rwCliente("cif")

        Dim IDEmisorFacturaAnterior As String
        Dim FechaExpedicionFacturaAnterior As String
        Dim NumSerieFacturaAnterior As String
        Dim HuellaAnterior As String

        ' Hacemos consulta para ver si existe factura previa
        Dim tbFacturaAnterior As DataTable = modConexionServer.consultar("SELECT * FROM ing_facturas WHERE id<>@p0 ORDER BY fechaHoraGenRegistro DESC LIMIT 1", modConexionServer.bdEmpresaServer, rwFactura("id"))

        Dim primerRegistro As String = ""
        If tbFacturaAnterior.Rows.Count <> 0 Then ' Ya existe factura previa, anterior
            'Buscamos la ultima por la fecha de generación del registro
            IDEmisorFacturaAnterior = iDEmisorFactura
            FechaExpedicionFacturaAnterior = Convert.ToDateTime(tbFacturaAnterior.Rows(0)("fecha")).ToString("dd-MM-yyyy")
            ' A previous invoice with no stored fingerprint leaves HuellaAnterior as Nothing, and
            ' this record is then written as PrimerRegistro.
            If Not IsDBNull(tbFacturaAnterior.Rows(0)("huellaVerifactu")) Then
                HuellaAnterior = tbFacturaAnterior.Rows(0)("huellaVerifactu")
            End If
            NumSerieFacturaAnterior = tbFacturaAnterior.Rows(0)("numero")

        End If

        With documentoXml
            .WriteStartElement("sum:RegistroFactura")
            .WriteStartElement("sum1:RegistroAlta")
            .WriteElementString("sum1:IDVersion", versionEsquema)
            .WriteStartElement("sum1:IDFactura")
            .WriteElementString("sum1:IDEmisorFactura", iDEmisorFactura)
            .WriteElementString("sum1:NumSerieFactura", numeroFactura)
            .WriteElementString("sum1:FechaExpedicionFactura", FechaExpedicionFactura)
            .WriteEndElement() 'sum1:IDFactura

            .WriteElementString("sum1:NombreRazonEmisor", nombreRazonEmisor)
            .WriteElementString("sum1:TipoFactura", tipoFactura)
            .WriteElementString("sum1:DescripcionOperacion", descripcionOperacion)
            ' Destinatarios
            .WriteStartElement("sum1:Destinatarios")
            .WriteStartElement("sum1:IDDestinatario")
            .WriteElementString("sum1:NombreRazon", nombreRazonCliente)
            .WriteElementString("sum1:NIF", nifCliente)
            .WriteEndElement() 'sum1:IDDestinatario
            .WriteEndElement() ' Cierre de 'Destinatarios'
            ' Desglose
            .WriteStartElement("sum1:Desglose")
            Dim baseTotal As Double
            Dim cuotaTotal As Double
            Dim claveRegimen As String = "01"
            Dim calificacionOperacion As String = "S1"

            'Desglose de operaciones que por su tipología normalmente solo tienen un Detalle de Desglose
            Dim totalFactura As Decimal = rwFactura("importe")
            Dim tipoIva As Decimal = 10
            ' The total is treated as including 10% VAT. For 110.00, the base is 100 and the tax
            ' is 10. For 12.50, the base is 11.3636…, written as "11.36", and the tax is 1.13636…,
            ' written as "1.14".
            Dim baseImponible As Double = totalFactura / ((tipoIva / 100) + 1)
            Dim cuotaRepercutida As Double = baseImponible * tipoIva / 100

            ' Suma total de impuestos y base imponible
            baseTotal += baseImponible
            cuotaTotal += cuotaRepercutida

            .WriteStartElement("sum1:DetalleDesglose")
            .WriteElementString("sum1:ClaveRegimen", claveRegimen)
            .WriteElementString("sum1:CalificacionOperacion", calificacionOperacion)
            ' InvariantCulture makes the decimal separator a period whatever the machine's
            ' regional settings.
            .WriteElementString("sum1:TipoImpositivo", tipoIva.ToString("F2", System.Globalization.CultureInfo.InvariantCulture))
            .WriteElementString("sum1:BaseImponibleOimporteNoSujeto", baseImponible.ToString("F2", System.Globalization.CultureInfo.InvariantCulture))
            .WriteElementString("sum1:CuotaRepercutida", cuotaRepercutida.ToString("F2", System.Globalization.CultureInfo.InvariantCulture))
            .WriteEndElement() ' detalleDesglose

            ' Agregar totales de impuestos y base imponible
            .WriteEndElement() ' desglose
            .WriteElementString("sum1:CuotaTotal", cuotaTotal.ToString("F2", System.Globalization.CultureInfo.InvariantCulture))
            ' ImporteTotal is the stored amount itself, not base plus tax, so it never picks up
            ' rounding from the derived figures.
            .WriteElementString("sum1:ImporteTotal", totalFactura.ToString("F2", System.Globalization.CultureInfo.InvariantCulture))
            'Encadenamiento

            .WriteStartElement("sum1:Encadenamiento")

            'Se informará el campo PrimerRegistro (sin anterior)
            ' With no earlier record sent (no previous invoice, or one without a fingerprint), the
            ' chain starts here.
            Dim primer As Boolean = String.IsNullOrEmpty(HuellaAnterior)
            ' "S" marks the start of the chain. Otherwise the previous invoice's identifiers and
            ' fingerprint are repeated so the service can check the link.
            If primer Then
                .WriteElementString("sum1:PrimerRegistro", "S")
            Else
                .WriteStartElement("sum1:RegistroAnterior")
                .WriteElementString("sum1:IDEmisorFactura", IDEmisorFacturaAnterior)
                .WriteElementString("sum1:NumSerieFactura", NumSerieFacturaAnterior)
                .WriteElementString("sum1:FechaExpedicionFactura", FechaExpedicionFacturaAnterior)
                .WriteElementString("sum1:Huella", HuellaAnterior)
                .WriteEndElement() 'Fin registro anterior
            End If
            .WriteEndElement() 'fin Encadenamiento

            ' Sistema informático
            .WriteStartElement("sum1:SistemaInformatico")
            .WriteElementString("sum1:NombreRazon", nombreRazonSistemasInformatico)
            .WriteElementString("sum1:NIF", nifSistemasInformatico)
            .WriteElementString("sum1:NombreSistemaInformatico", nombreSistemaInformatico)
            .WriteElementString("sum1:IdSistemaInformatico", idSistemaInformatico)
            .WriteElementString("sum1:Version", versionSistemaInformatico)
            .WriteElementString("sum1:NumeroInstalacion", numeroInstalacion)
            ' These system-use flags are fixed values and do not depend on the invoice.
            .WriteElementString("sum1:TipoUsoPosibleSoloVerifactu", "N")
            .WriteElementString("sum1:TipoUsoPosibleMultiOT", "S")
            .WriteElementString("sum1:IndicadorMultiplesOT", "S")
            .WriteEndElement() 'Fin SistemaInformático

            ' Fecha y hora de generación del registro
            .WriteElementString("sum1:FechaHoraHusoGenRegistro", fechaHoraHusoGenRegistro)

            'Generamos la huella del registro (SHA-256)
            .WriteElementString("sum1:TipoHuella", "01")
            ' The amounts are formatted exactly as written in CuotaTotal and ImporteTotal, so the
            ' fingerprint matches the values sent. The CuotaTotal argument receives cuotaTotal.
            huella = generarHuella(iDEmisorFactura, numeroFactura, FechaExpedicionFactura, tipoFactura, cuotaTotal.ToString("F2", System.Globalization.CultureInfo.InvariantCulture), totalFactura.ToString("F2", System.Globalization.CultureInfo.InvariantCulture), HuellaAnterior, fechaHoraHusoGenRegistro)
            ' The fingerprint is written after TipoHuella, and the same value is returned for
            ' storage in ing_facturas.
            .WriteElementString("sum1:Huella", huella)
            registroFactura = huella
            ' Fin del registro de alta
            .WriteEndElement() ' Cerramos 'RegistroAlta'
            .WriteEndElement() ' Cerramos 'RegistroFactura'

        End With


    End Function
    ''' <summary>
    ''' Builds a key=value string joined with "&amp;" in a fixed field order, such as
    ''' "IDEmisorFactura=…&amp;NumSerieFactura=…&amp;…&amp;FechaHoraHusoGenRegistro=…", and hashes
    ''' it. Changing any field's order, spelling or formatting changes the fingerprint.
    ''' </summary>
    Private Function generarHuella(IDEmisorFactura As String, NumSerieFactura As String,
                               FechaExpedicionFactura As String, TipoFactura As String,
                               CuotaTotal As String, ImporteTotal As String,
                               HuellaAnterior As String, FechaHoraHusoGenRegistro As String) As String

        ' Turns Nothing into an empty string, so a first record hashes with "&Huella=&" at that
        ' position.
        If String.IsNullOrEmpty(HuellaAnterior) Then HuellaAnterior = ""

        ' Replacing commas with periods has no effect on the invariant-formatted amounts passed
        ' in, but it also normalizes amounts that were formatted with a comma separator.
        Dim huella As String = "IDEmisorFactura=" & IDEmisorFactura &
                           "&NumSerieFactura=" & NumSerieFactura &
                           "&FechaExpedicionFactura=" & FechaExpedicionFactura &
                           "&TipoFactura=" & TipoFactura &
                           "&CuotaTotal=" & CuotaTotal.Replace(",", ".") &
                           "&ImporteTotal=" & ImporteTotal.Replace(",", ".") &
                           "&Huella=" & HuellaAnterior &
                           "&FechaHoraHusoGenRegistro=" & FechaHoraHusoGenRegistro

        Return getHashVerifactu(huella)

    End Function

    ''' <summary>
    ''' Hashes the UTF-8 bytes with SHA-256 and returns 64 uppercase hex digits without separators.
    ''' This is the same shape that the code-2000 pattern in procesarRespuestaAeat looks for.
    ''' </summary>
    Private Function getHashVerifactu(referencia As String) As String
        Using sha256 = System.Security.Cryptography.SHA256.Create()
            Dim bytes = System.Text.Encoding.UTF8.GetBytes(referencia)
            Dim hash = sha256.ComputeHash(bytes)
            Return BitConverter.ToString(hash).Replace("-", "").ToUpper()
        End Using
    End Function
    ''' <summary>
    ''' Converts the service's SOAP reply into CRLF-separated text lines that emitirFacturas reads
    ''' by prefix. Three kinds of failure each produce a different shape: a SOAP fault, text that is
    ''' not XML, and any other exception.
    ''' </summary>
    Private Function procesarRespuestaAeat(ByVal respuestaAeat As String) As String
        Dim respuesta As String = ""
        Dim factura As String = ""

        Try
            Dim xmlDoc As New XmlDocument()
            ' A non-XML reply throws XmlException here. An example is "Error: Certificado no
            ' encontrado." from the client. The catch then emits "Estado: Incorrecto" followed by
            ' the raw text, so emitirFacturas stores Incorrecto and the message after "Error:".
            xmlDoc.LoadXml(respuestaAeat)

            ' Creamos un NamespaceManager para gestionar los namespaces
            Dim nsManager As New XmlNamespaceManager(xmlDoc.NameTable)
            nsManager.AddNamespace("env", "http://schemas.xmlsoap.org/soap/envelope/")
            nsManager.AddNamespace("tikR", "https://www2.agenciatributaria.gob.es/static_files/common/internet/dep/aplicaciones/es/aeat/tike/cont/ws/RespuestaSuministro.xsd")
            nsManager.AddNamespace("tik", "https://www2.agenciatributaria.gob.es/static_files/common/internet/dep/aplicaciones/es/aeat/tike/cont/ws/SuministroInformacion.xsd")

            ' Verificamos si hay un Fault en la respuesta SOAP
            Dim faultNode As XmlNode = xmlDoc.SelectSingleNode("//env:Fault", nsManager)
            ' A fault is reported as Estado and Error lines, so the invoice is stored as rejected
            ' with the fault's reason.
            If faultNode IsNot Nothing Then
                ' faultcode and faultstring are looked up as unqualified children. If either is
                ' missing, it formats as empty text.
                Dim faultCode As String = faultNode.SelectSingleNode("faultcode")?.InnerText
                Dim faultString As String = faultNode.SelectSingleNode("faultstring")?.InnerText
                Return "Estado: Incorrecto" & vbCrLf & String.Format("Error: SOAP Fault: {0} - {1}", faultCode, faultString).Trim()
            End If

            ' Extraemos el estado del envío
            Dim estadoEnvio As String = xmlDoc.SelectSingleNode("//tikR:EstadoEnvio", nsManager)?.InnerText
            ' This summary line is informational only. Its prefix is not one of those that
            ' emitirFacturas reads.
            respuesta = "Estado del envío: " & estadoEnvio

            ' Extraemos el CSV (si está presente)
            Dim csv As String = xmlDoc.SelectSingleNode("//tikR:CSV", nsManager)?.InnerText
            If Not String.IsNullOrEmpty(csv) Then
                respuesta &= vbCrLf & "CSV: " & csv
            End If

            ' Extraemos el NIF del presentador
            Dim nifPresentador As String = xmlDoc.SelectSingleNode("//tikR:DatosPresentacion/tik:NIFPresentador", nsManager)?.InnerText
            If Not String.IsNullOrEmpty(nifPresentador) Then
                respuesta &= vbCrLf & "NIF Presentador: " & nifPresentador
            End If

            ' Extraemos las respuestas de cada factura
            Dim respuestasFacturas As XmlNodeList = xmlDoc.SelectNodes("//tikR:RespuestaLinea", nsManager)
            ' When there are no RespuestaLinea elements, the loop does not run and no "Estado:"
            ' line is produced.
            If respuestasFacturas IsNot Nothing Then
                For Each respuestaFactura As XmlNode In respuestasFacturas
                    Dim numeroFactura As String = respuestaFactura.SelectSingleNode("tikR:IDFactura/tik:NumSerieFactura", nsManager)?.InnerText
                    Dim estadoRegistro As String = respuestaFactura.SelectSingleNode("tikR:EstadoRegistro", nsManager)?.InnerText
                    Dim errorCodigo As String = respuestaFactura.SelectSingleNode("tikR:CodigoErrorRegistro", nsManager)?.InnerText
                    Dim errorDescripcion As String = respuestaFactura.SelectSingleNode("tikR:DescripcionErrorRegistro", nsManager)?.InnerText

                    factura = numeroFactura
                    respuesta &= vbCrLf & "-----------------------------------------" & vbCrLf &
                             String.Format("Factura: {0}", numeroFactura) & vbCrLf &
                             String.Format("Estado: {0}", estadoRegistro)

                    If Not String.IsNullOrEmpty(errorCodigo) Then
                        ' A rejection is written as an "Error:" line, the form emitirFacturas reads
                        ' into errorVerifactu. For code 2000, the regex pulls the 64-hex fingerprint
                        ' out of the description and reports it as "Huella correcta". If the pattern
                        ' is not found, nothing is added.
                        If errorCodigo = "2000" Then
                            ' Caso especial: se incluye la huella calculada
                            Dim patternHuella As String = "Huella calculada:\s*([A-Fa-f0-9]{64})"
                            Dim regex As New System.Text.RegularExpressions.Regex(patternHuella)
                            Dim match = regex.Match(errorDescripcion)

                            If match.Success Then
                                respuesta &= vbCrLf & String.Format("Error: ({0}) Huella correcta: {1}", errorCodigo, match.Groups(1).Value)
                            End If
                        Else
                            respuesta &= vbCrLf & String.Format("Error: ({0}) {1}", errorCodigo, errorDescripcion)
                        End If
                    End If
                Next
            End If

        Catch ex As XmlException
            respuesta = "Estado del envío: Incorrecto" & vbCrLf &
                    "-----------------------------------------" & vbCrLf &
                    String.Format("Factura: {0}", factura) & vbCrLf &
                    "Estado: Incorrecto" & vbCrLf &
                    respuestaAeat
        Catch ex As Exception
            ' This message does not start with "Error:" or "Estado:", so emitirFacturas stores an
            ' empty state and an empty error for it.
            respuesta = "Error procesando respuesta AEAT: " & ex.Message
        End Try

        Return respuesta
    End Function

End Module
