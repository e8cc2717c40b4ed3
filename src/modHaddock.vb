Imports System.Net
Imports System.Globalization
Imports System.Text.RegularExpressions
Imports MySql.Data.MySqlClient

Module modHaddock
    ''' <summary>
    ''' Sends one invoice to Haddock: the header (numero, fecha, hora, importe and, when the caller
    ''' joined it, formaCobro), its lines and its VAT breakdown, with the column names of the
    ''' callers' queries.
    ''' </summary>
    Friend Sub sincronizarVentas(clientId As String, secret As String, basicAuth As String, cabecera As DataRow, lineas As DataTable, ivas As DataTable)
        Dim formaCobro As Object = DBNull.Value
        If cabecera.Table.Columns.Contains("formaCobro") Then formaCobro = cabecera("formaCobro")

        Dim json As String = "{""numero"":" & numeroJson(cabecera("numero")) &
            ",""fecha"":" & textoJson(CDate(cabecera("fecha")).ToString("yyyy-MM-dd")) &
            ",""hora"":" & textoJson(cabecera("hora")) &
            ",""total"":" & numeroJson(cabecera("importe")) &
            ",""formaCobro"":" & textoJson(formaCobro) & ",""lineas"":["
        For i As Integer = 0 To lineas.Rows.Count - 1
            Dim rw As DataRow = lineas.Rows(i)
            If i > 0 Then json &= ","
            json &= "{""idProducto"":" & numeroJson(rw("idProducto")) & ",""cantidad"":" & numeroJson(rw("cantidad")) &
                ",""concepto"":" & textoJson(rw("concepto")) & ",""precio"":" & numeroJson(rw("precio")) &
                ",""total"":" & numeroJson(rw("total")) & "}"
        Next
        json &= "],""ivas"":["
        For i As Integer = 0 To ivas.Rows.Count - 1
            Dim rw As DataRow = ivas.Rows(i)
            If i > 0 Then json &= ","
            json &= "{""base"":" & numeroJson(rw("base")) & ",""iva"":" & numeroJson(rw("iva")) &
                ",""cuotaIva"":" & numeroJson(rw("cuotaIva")) & ",""total"":" & numeroJson(rw("total")) & "}"
        Next
        json &= "]}"

        enviarHaddock(clientId, secret, basicAuth, "/ventas", json)
    End Sub

    ''' <summary>
    ''' Sends the products not yet synchronised in one call, and marks them only when Haddock
    ''' accepted it, so a refused call sends them again next time.
    ''' </summary>
    Friend Sub sincronizarProductos(clientId As String, secret As String, basicAuth As String)
        Dim tb As DataTable = consultar("SELECT id, referencia, concepto, precio_venta, tipoiva FROM alm_productos WHERE sincronizadoHaddock=False", bdEmpresaServer)
        If tb.Rows.Count = 0 Then Exit Sub

        Dim json As String = "{""productos"":["
        For i As Integer = 0 To tb.Rows.Count - 1
            Dim rw As DataRow = tb.Rows(i)
            If i > 0 Then json &= ","
            json &= "{""id"":" & numeroJson(rw("id")) & ",""referencia"":" & textoJson(rw("referencia")) &
                ",""concepto"":" & textoJson(rw("concepto")) & ",""precio"":" & numeroJson(rw("precio_venta")) &
                ",""tipoIva"":" & textoJson(rw("tipoiva")) & "}"
        Next
        json &= "]}"

        If Not enviarHaddock(clientId, secret, basicAuth, "/productos", json) Then Exit Sub

        'marcamos los productos enviados
        modConexionServer.conectar()
        modConexionServer.conexionServidor.ChangeDatabase(bdEmpresaServer)
        Dim cmd As New MySqlCommand("UPDATE alm_productos SET sincronizadoHaddock=True WHERE id=@id", conexionServidor)
        cmd.Parameters.AddWithValue("@id", 0)
        For Each rw As DataRow In tb.Rows
            cmd.Parameters("@id").Value = rw("id")
            cmd.ExecuteNonQuery()
        Next
        modConexionServer.conexionServidor.Close()
    End Sub

    ''' <summary>
    ''' Gets a token with the client credentials and posts json to My.Settings.urlHaddock &amp; ruta.
    ''' WebClient throws on any reply outside 2xx; the error is shown and False comes back.
    ''' </summary>
    Private Function enviarHaddock(clientId As String, secret As String, basicAuth As String, ruta As String, json As String) As Boolean
        Try
            Dim url As String = My.Settings.urlHaddock
            Dim web As New WebClient()
            web.Encoding = System.Text.Encoding.UTF8
            web.Headers("Authorization") = "Basic " & basicAuth
            Dim datos As New Specialized.NameValueCollection()
            datos("grant_type") = "client_credentials"
            datos("client_id") = clientId
            datos("client_secret") = secret
            Dim respuesta As String = System.Text.Encoding.UTF8.GetString(web.UploadValues(url & "/oauth/token", datos))
            Dim token As String = Regex.Match(respuesta, """access_token""\s*:\s*""([^""]*)""").Groups(1).Value

            web = New WebClient()
            web.Encoding = System.Text.Encoding.UTF8
            web.Headers("Authorization") = "Bearer " & token
            web.Headers("Content-Type") = "application/json"
            web.UploadString(url & ruta, json)
            Return True
        Catch ex As Exception
            MsgBox("Error al sincronizar con Haddock: " & ex.Message, MsgBoxStyle.Information, "Aviso")
            Return False
        End Try
    End Function

    ' Numbers go with a dot whatever the regional settings (12,10 is sent as 12.10).
    Private Function numeroJson(valor As Object) As String
        If IsDBNull(valor) Then Return "null"
        Return CDec(valor).ToString(CultureInfo.InvariantCulture)
    End Function

    Private Function textoJson(valor As Object) As String
        If IsDBNull(valor) Then Return "null"
        Dim texto As String = CStr(valor).Replace("\", "\\").Replace("""", "\""").Replace(vbCr, "\r").Replace(vbLf, "\n").Replace(vbTab, "\t")
        Return """" & texto & """"
    End Function

End Module
