' Sends the contents of an XML file to a URL as an HTTPS POST and returns the reply body as a
' string. The client certificate comes from the current user's personal store and is found by
' matching the given company identifier against certificate subject names. Errors are also
' returned as strings starting with "Error: " and are written to the console, so callers must
' inspect the text rather than catch exceptions. Reading the file happens outside the Try, so I/O
' failures still propagate to the caller.
Imports System.IO
Imports System.Net
Imports System.Security.Cryptography.X509Certificates

Module modClienteAeat
    Friend Function EnviarSolicitudConCertificado(ByVal rutaFichero As String, ByVal url As String, ByVal cifEmpresa As String) As String
        ' Cargar el almacén de certificados
        Dim store As New X509Store(StoreName.My, StoreLocation.CurrentUser)
        store.Open(OpenFlags.ReadOnly)

        ' Buscar el certificado por su nombre
        Dim certCollection = store.Certificates.Find(X509FindType.FindBySubjectName, cifEmpresa, False)
        store.Close()
        If certCollection.Count = 0 Then
            Console.WriteLine("Certificado no encontrado.")
            ' In emitirFacturas this text reaches procesarRespuestaAeat, where it fails to parse
            ' as XML and ends up stored as the invoice's error.
            Return "Error: Certificado no encontrado."
        End If

        ' Crear la solicitud HTTPS
        Dim request As HttpWebRequest = CType(WebRequest.Create(url), HttpWebRequest)
        request.Method = "POST"
        request.ContentType = "text/xml; charset=utf-8"
        request.Accept = "application/xml"

        ' Añadir el certificado a la solicitud
        request.ClientCertificates.Add(certCollection(0))

        ' Leer el contenido del archivo XML
        Dim xmlContenido As String = File.ReadAllText(rutaFichero)
        ' The body is encoded as UTF-8 to match the charset in ContentType. ContentLength is then
        ' set from the byte count, not the character count; "ñ", for example, takes two bytes.
        Dim data As Byte() = System.Text.Encoding.UTF8.GetBytes(xmlContenido)

        Dim respuesta As String = String.Empty
        Try
            ' Escribir el contenido en la solicitud
            request.ContentLength = data.Length
            Using stream = request.GetRequestStream()
                stream.Write(data, 0, data.Length)
            End Using

            ' Obtener la respuesta
            Using response As HttpWebResponse = CType(request.GetResponse(), HttpWebResponse)
                Using str As New StreamReader(response.GetResponseStream())
                    respuesta = str.ReadToEnd()
                End Using
            End Using
        Catch ex As WebException
            ' An HTTP error status also raises WebException, with Response set. In that case the
            ' server's body (for example, a SOAP fault) is returned after "Error: ".
            If ex.Response Is Nothing Then
                Console.WriteLine("Error en la solicitud: " & ex.Message)
                respuesta = "Error: " & ex.Message
            Else
                Using str As New StreamReader(ex.Response.GetResponseStream())
                    Dim errorResponse = str.ReadToEnd()
                    Console.WriteLine("Error en la solicitud: " & errorResponse)
                    respuesta = "Error: " & errorResponse
                End Using
            End If
        End Try

        Return respuesta
    End Function

End Module
