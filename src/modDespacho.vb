' Copies the company's sales invoices, their lines and any missing customers from the company
' database into a separate MySQL server whose schema is picked per company. A caller passes a
' table of invoices to compartirDatos, which reads the company settings and then, for each
' invoice, resolves the customer through rwClienteDespacho. It then inserts or updates the header,
' rewrites the invoice lines and marks the source row as synchronized. Every remote call goes
' through the same module-level connection, reopened by conectarDespacho before each query or
' command. bdEmpDespacho and the two id fields must be filled by compartirDatos before the other
' helpers run, because they build their SQL from them.
Imports CrystalDecisions.ReportSource
Imports MailKit.Net.Smtp
Imports MailKit
Imports MimeKit
Imports MySql.Data.MySqlClient
Imports Renci.SshNet
Imports Renci.SshNet.Sftp
Imports MessagingToolkit.QRCode.Codec
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports System.Security.Cryptography
Imports System.Math
Imports System.Web
Imports MilaLia.modConexionServer
Imports MilaLia.modEjecuciones

Module modDespacho
    ''' <summary>
    ''' These fields are set from the company row at the start of compartirDatos and read by both
    ''' helpers, so rwClienteDespacho is only meaningful after that assignment.
    ''' </summary>
    Private bdEmpDespacho As String
    Private idActividadDespacho, idUsuarioDespacho As Integer
    ''' <summary>
    ''' Server address and credentials are read from application settings once, when the module is
    ''' first used.
    ''' </summary>
    Private servidorDespacho As String = My.Settings.servidorDespacho
    Private usuarioDespacho As String = My.Settings.usuarioDespacho
    Private contraseñaDespacho As String = My.Settings.contraseñaDespacho
    Private puertoDespacho As Integer = My.Settings.puertoDespacho
    ''' <summary>
    ''' A single connection is shared by every call in the module, so calls must not overlap.
    ''' </summary>
    Private conexionServidorDespacho As New MySqlConnection
    ''' <summary>
    ''' Closes the shared connection if it is open and reopens it from scratch, so each query starts
    ''' from a fresh session. On failure the error is only written to the console, and the caller's
    ''' next use of the closed connection is what throws.
    ''' </summary>
    Public Sub conectarDespacho()
        Try
            If conexionServidorDespacho.State = ConnectionState.Open Then conexionServidorDespacho.Close()
            conexionServidorDespacho.ConnectionString = "Server=" & servidorDespacho & "; Uid=" & usuarioDespacho & "; 
                    Pwd=" & contraseñaDespacho & "; Port=" & puertoDespacho & "; old guids=true"

            conexionServidorDespacho.Open()
        Catch ex As Exception
            Console.WriteLine("Error de conexion con el despacho: " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Opens the connection, switches to the given schema and returns the first result table. The
    ''' connection is left open afterwards; it is closed by the next despachoExecSql or at the end
    ''' of compartirDatos.
    ''' </summary>
    Friend Function despachoConsultar(sql As String, baseDatos As String) As DataTable
        conectarDespacho()
        ' The connection string names no database, so the schema has to be selected on every call.
        conexionServidorDespacho.ChangeDatabase(baseDatos)

        Dim dataAdapter As New MySqlDataAdapter
        Dim ds As New DataSet

        dataAdapter = New MySqlDataAdapter(sql, conexionServidorDespacho)
        dataAdapter.Fill(ds)
        ' Only the first result set is returned; a statement that returns none makes this throw.
        Return ds.Tables(0)
    End Function

    ''' <summary>
    ''' Runs a statement with no result on the given schema, then closes the connection. The next
    ''' call reopens it through conectarDespacho.
    ''' </summary>
    Private Sub despachoExecSql(ByVal sql As String, baseDatos As String)
        conectarDespacho()
        conexionServidorDespacho.ChangeDatabase(baseDatos)

        Dim cmd As New MySqlCommand(sql, conexionServidorDespacho)
        cmd.ExecuteNonQuery()
        conexionServidorDespacho.Close()
    End Sub

    ''' <summary>
    ''' Turns Nothing or DBNull into an empty string and escapes anything else with
    ''' MySqlHelper.EscapeString. Callers always wrap the result in single quotes themselves.
    ''' </summary>
    Private Function textoSql(valor As Object) As String
        If valor Is Nothing OrElse IsDBNull(valor) Then Return ""
        Return MySqlHelper.EscapeString(CStr(valor))
    End Function

    ''' <summary>
    ''' Reads the first company row; when its iddespacho is 0 nothing is sent and the control
    ''' timestamp is not touched. Otherwise each invoice row needs fecha, numero, importe, papelera,
    ''' iddespacho and id, and may hold serie and cif as DBNull.
    ''' </summary>
    Friend Sub compartirDatos(tbFacturas As DataTable)
        Dim rwEmpresa As DataRow = modConexionServer.consultar("SELECT * FROM empresas", bdComunServer).Rows(0)
        If rwEmpresa("iddespacho") = 0 Then Exit Sub

        ' The target schema is a fixed prefix followed by the company's iddespacho, so a value of
        ' 7 selects asesoria_god_emp7.
        bdEmpDespacho = "asesoria_god_emp" & rwEmpresa("iddespacho")
        idActividadDespacho = rwEmpresa("idActividadDespacho")
        idUsuarioDespacho = rwEmpresa("idUsuarioDespacho")

        ' Vamos a calcular importes totales y desglose de iva
        Dim iva As Decimal = ivaValor(rwEmpresa("iva"), formatoFechaDb(Date.Now.ToShortDateString))
        ' The same timestamp is written on every remote row in this run and stored in the control
        ' table at the end.
        Dim sincronizado As String = formatoFechaHoraDb(Date.Now)

        For f As Integer = 0 To tbFacturas.Rows.Count - 1
            Dim fecha As String = formatoFechaDb(tbFacturas.Rows(f).Item("fecha"))
            Dim numero As Integer = tbFacturas.Rows(f).Item("numero")
            Dim serie As String = ""
            If Not IsDBNull(tbFacturas.Rows(f).Item("serie")) Then serie = tbFacturas.Rows(f).Item("serie")

            Dim cif As String = ""
            If Not IsDBNull(tbFacturas.Rows(f).Item("cif")) Then cif = tbFacturas.Rows(f).Item("cif")
            ' A missing cif becomes an empty string, which rwClienteDespacho maps to the generic
            ' customer.
            Dim clienteDespacho As DataRow = rwClienteDespacho(cif)
            ' Trim removes the spaces left when surname parts are empty.
            Dim cliente As String = (clienteDespacho.Item("nombre") & " " & clienteDespacho.Item("apellido1") & " " & clienteDespacho.Item("apellido2")).ToString.Trim
            Dim totalFac As Decimal = tbFacturas.Rows(f).Item("importe")

            ' The stored importe includes VAT, so the base is taken back out of it. For example,
            ' 121 at 21 gives 121 / 1.21 = 100 as base and 100 * 21 / 100 = 21 as VAT.
            Dim subtotal As Decimal = totalFac / (iva / 100 + 1)
            Dim tolTotal As Decimal = subtotal * iva / 100

            Dim sbtTotal As String = formatoDecimalDb(subtotal.ToString)
            Dim ivaTotal As String = formatoDecimalDb(tolTotal.ToString)
            Dim recargoTotal As String = "0.00"
            Dim retencionTotal As String = "0.00"
            Dim importeTotal As String = formatoDecimalDb(totalFac.ToString)

            ' papelera is copied as is, so invoices in the bin are still sent and keep that flag
            ' remotely.
            Dim borrar As Integer = tbFacturas.Rows(f).Item("papelera")
            Dim idDespacho As Integer = tbFacturas.Rows(f).Item("iddespacho")

            ' An iddespacho of 0 means the source row has no remote id yet. The lookup by date and
            ' number finds a remote invoice that was created earlier but never linked, and reuses
            ' it instead of inserting a duplicate.
            If idDespacho = 0 Then
                ' Hay que insertar
                Dim tbDespacho As DataTable = despachoConsultar("SELECT * FROM ing_facturas WHERE fecha='" & fecha & "' AND numero=" & numero & "", bdEmpDespacho)

                If tbDespacho.Rows.Count = 0 Then
                    ' Payment and bookkeeping fields get fixed defaults: cash payment, no split
                    ' payments, not posted, and the configured activity and user.
                    despachoExecSql("INSERT INTO ing_facturas (fecha, numero, serie, idcliente, cif, cliente, obra, base, iva, recargo, retencion, total, formapago, numpagos, pago1, pago2, pago3, pago4, iban, imprimircuentaempresa, observaciones, idactividad, contabilizado, declarada, idusuario, papelera, sincronizado) VALUES ('" & fecha & "', " & numero & ", '" & textoSql(serie) & "', " & clienteDespacho.Item("id") & ", '" & textoSql(clienteDespacho.Item("cif")) & "', '" & textoSql(cliente) & "', NULL, '" & sbtTotal & "', '" & ivaTotal & "', '" & recargoTotal & "', '" & retencionTotal & "', '" & importeTotal & "', 'EFECTIVO', 0, '', '', '', '', '', 0, '', " & idActividadDespacho & ", 0, NULL, " & idUsuarioDespacho & ", " & borrar & ", '" & sincronizado & "')", bdEmpDespacho)
                    ' The new remote id is taken as the highest id for this user, which holds only
                    ' while nothing else inserts for that user in between. The source row is then
                    ' updated with this id so later runs take the update branch.
                    idDespacho = despachoConsultar("SELECT max(id) FROM ing_facturas WHERE idusuario=" & idUsuarioDespacho & "", bdEmpDespacho).Rows(0)(0)

                Else ' Ya existe actualizar
                    ' An existing remote invoice is overwritten with the current values and linked
                    ' to the source row, as in the insert case.
                    idDespacho = tbDespacho.Rows(0)("id")
                    despachoExecSql("UPDATE ing_facturas SET fecha='" & fecha & "', numero=" & numero & ", serie='" & textoSql(serie) & "', idcliente=" & clienteDespacho.Item("id") & ", cif='" & textoSql(clienteDespacho.Item("cif")) & "', cliente='" & textoSql(cliente) & "', base= '" & sbtTotal & "', iva='" & ivaTotal & "', recargo='" & recargoTotal & "', retencion='" & retencionTotal & "', total='" & importeTotal & "', imprimircuentaempresa=0, observaciones='', idactividad= " & idActividadDespacho & ", contabilizado=0, idusuario= " & idUsuarioDespacho & ", papelera= " & borrar & ", sincronizado='" & sincronizado & "' WHERE id=" & idDespacho & "", bdEmpDespacho)
                End If

                ' Actualizamos la tabla sincronización de la empresa
                modConexionServer.execSql("UPDATE ing_facturas SET iddespacho=" & idDespacho & ", sincronizadoDespacho=True WHERE id=" & tbFacturas.Rows(f).Item("id") & "", bdEmpresaServer)

            Else ' Existe en el despacho hay que actualizar
                ' The source row already holds the remote id, so only the header is rewritten and
                ' the source is just flagged as synchronized again.
                despachoExecSql("UPDATE ing_facturas SET fecha='" & fecha & "', numero=" & numero & ", serie='" & textoSql(serie) & "', idcliente=" & clienteDespacho.Item("id") & ", cif='" & textoSql(clienteDespacho.Item("cif")) & "', cliente='" & textoSql(cliente) & "', base= '" & sbtTotal & "', iva='" & ivaTotal & "', recargo='" & recargoTotal & "', retencion='" & retencionTotal & "', total='" & importeTotal & "', imprimircuentaempresa=0, observaciones='', idactividad= " & idActividadDespacho & ", contabilizado=0, idusuario= " & idUsuarioDespacho & ", papelera= " & borrar & ", sincronizado='" & sincronizado & "' WHERE id=" & idDespacho & "", bdEmpDespacho)

                ' Actualizamos la tabla sincronización de la empresa
                modConexionServer.execSql("UPDATE ing_facturas SET sincronizadoDespacho=True WHERE id=" & tbFacturas.Rows(f).Item("id") & "", bdEmpresaServer)
            End If

            ' Ahora Partidas
            despachoExecSql("DELETE FROM ing_facturaspartidas WHERE idfactura=" & idDespacho & "", bdEmpDespacho)
            ' Remote lines for this invoice were deleted just before, so lines are always rebuilt
            ' from the source and never merged. Reference, detail and origin are left empty.
            Dim tbLineas As DataTable = modConexionServer.consultar("SELECT ing_facturaspartidas.*,  alm_productos.referencia, alm_productos.concepto FROM ing_facturaspartidas JOIN alm_productos ON ing_facturaspartidas.idProducto=alm_productos.id WHERE idfactura=" & tbFacturas.Rows(f).Item("id") & "", bdEmpresaServer)
            For l As Integer = 0 To tbLineas.Rows.Count - 1
                ' Every line is written with order 0.
                Dim linea As Integer = 0
                Dim referencia As String = ""
                Dim concepto As String = tbLineas.Rows(l).Item("concepto")
                Dim detalle As String = ""
                Dim cantidad As String = formatoDecimalDb(tbLineas.Rows(l).Item("cantidad"))
                ' Price and line total are divided by 1.1 before sending, so a stored total of 11
                ' becomes 10. The line VAT quota is then that value times the batch rate over 100.
                Dim precio As String = formatoDecimalDb(tbLineas.Rows(l).Item("precio") / 1.1)
                Dim subtotal2 As Decimal = tbLineas.Rows(l).Item("total") / 1.1
                Dim subtotal1 As String = formatoDecimalDb(subtotal2)
                Dim descuento As String = "0.00"
                Dim total As String = formatoDecimalDb(subtotal2)
                Dim iva2 As String = formatoDecimalDb(iva)
                Dim cuotaiva As String = formatoDecimalDb(subtotal2 * iva / 100)
                Dim retencion As String = "0.00"
                Dim cuotaretencion As String = "0.00"
                Dim origen As String = ""
                Dim idorigen As Integer = 0

                ' A failing line insert is logged and skipped. The header stays synchronized and
                ' the loop goes on with the next line.
                Try
                    despachoExecSql("INSERT INTO ing_facturaspartidas (orden, idfactura, referencia, concepto, detalle, cantidad, precio, subtotal, dto, total, iva, cuotaiva, retencion, cuotaretencion, origen, idorigen) VALUES (" & linea & ", " & idDespacho & ", '" & referencia & "', '" & textoSql(concepto) & "', '" & detalle & "', '" & cantidad & "', '" & precio & "', '" & subtotal1 & "', '" & descuento & "', '" & total & "', '" & iva2 & "', '" & cuotaiva & "', '" & retencionTotal & "', '" & cuotaretencion & "', '" & origen & "', " & idorigen & ")", bdEmpDespacho)


                Catch ex As Exception
                    Console.WriteLine(ex.Message)
                End Try
            Next
            ' Progress is reported with the zero-based row index, and DoEvents lets the form
            ' repaint during the long loop.
            frmProgreso.progreso(f)

            Application.DoEvents()

        Next

        Console.WriteLine("Sincronizados: " & tbFacturas.Rows.Count & " con el despacho")
        ' Closes the connection left open by the last despachoConsultar before the run timestamp
        ' is stored locally.
        conexionServidorDespacho.Close()

        modConexionApp.execSql("UPDATE control SET sincronizacionDespacho='" & sincronizado & "'")
    End Sub

    ''' <summary>
    ''' Returns the remote customer row for a cif, creating it first if it is not there. An empty
    ''' cif is treated as the generic customer 0T.
    ''' </summary>
    Private Function rwClienteDespacho(cifCliente As String) As DataRow
        Dim rwCliente As DataRow

        If cifCliente = "" Then
            cifCliente = "0T"
        End If

        Dim tbClientes As DataTable = despachoConsultar("SELECT * FROM ing_clientes  WHERE cif='" & textoSql(cifCliente) & "'", bdEmpDespacho)
        If tbClientes.Rows.Count = 0 Then

            ' Tomamos los datos del cliente
            Dim tbClienteEmpresa As DataTable
            Dim rwClienteEmpresa As DataRow

            ' For the generic customer, a source row with cif 0T or a null cif is accepted. In
            ' both branches Rows(0) throws if the source has no match.
            If cifCliente = "0T" Then
                tbClienteEmpresa = modConexionServer.consultar("SELECT * FROM ing_clientes WHERE  cif = '0T' OR  ISNULL(cif)", bdEmpresaServer)
                rwClienteEmpresa = tbClienteEmpresa.Rows(0)
            Else
                tbClienteEmpresa = modConexionServer.consultar("SELECT * FROM ing_clientes WHERE  cif='" & textoSql(cifCliente) & "'", bdEmpresaServer)
                rwClienteEmpresa = tbClienteEmpresa.Rows(0)
            End If

            ' The inserted customer always gets the looked-up cif, so a null-cif source customer
            ' is stored as 0T. Administrator fields and route are left empty.
            despachoExecSql("INSERT INTO ing_clientes (nombrecomercial, alias, nombre, apellido1, apellido2, via, direccion, numero, escalera, piso, puerta, codigopostal, poblacion, provincia, pais, cif, telefono, telefono2, fax, email, nombreAdministrador, telefonoAdministrador, emailAdministrador, recargo, formapago, numpagos, pago1, pago2, pago3, pago4, iban, imprimircuentaempresa, comentarios, ruta, papelera, sincronizado) VALUES ('" & textoSql(rwClienteEmpresa("nombrecomercial")) & "', '" & textoSql(rwClienteEmpresa("alias")) & "', '" & textoSql(rwClienteEmpresa("nombre")) & "', '" & textoSql(rwClienteEmpresa("apellido1")) & "', '" & textoSql(rwClienteEmpresa("apellido2")) & "', '" & textoSql(rwClienteEmpresa("via")) & "', '" & textoSql(rwClienteEmpresa("direccion")) & "', '" & textoSql(rwClienteEmpresa("numero")) & "', '" & textoSql(rwClienteEmpresa("escalera")) & "', '" & textoSql(rwClienteEmpresa("piso")) & "', '" & textoSql(rwClienteEmpresa("puerta")) & "', '" & textoSql(rwClienteEmpresa("codigopostal")) & "', '" & textoSql(rwClienteEmpresa("poblacion")) & "', '" & textoSql(rwClienteEmpresa("provincia")) & "', '" & textoSql(rwClienteEmpresa("pais")) & "', '" & textoSql(cifCliente) & "', '" & textoSql(rwClienteEmpresa("telefono")) & "', '" & textoSql(rwClienteEmpresa("telefono2")) & "', '" & textoSql(rwClienteEmpresa("fax")) & "', '" & textoSql(rwClienteEmpresa("email")) & "', '', '', '', '" & textoSql(rwClienteEmpresa("recargo")) & "', '" & textoSql(rwClienteEmpresa("formapago")) & "', '" & textoSql(rwClienteEmpresa("numpagos")) & "', '" & textoSql(rwClienteEmpresa("pago1")) & "', '" & textoSql(rwClienteEmpresa("pago2")) & "', '" & textoSql(rwClienteEmpresa("pago3")) & "', '" & textoSql(rwClienteEmpresa("pago4")) & "', '" & textoSql(rwClienteEmpresa("iban")) & "', '" & textoSql(rwClienteEmpresa("imprimircuentaempresa")) & "', '" & textoSql(rwClienteEmpresa("comentarios")) & "', '', '" & textoSql(rwClienteEmpresa("papelera")) & "', '" & formatoFechaHoraDb(Date.Now) & "')", bdEmpDespacho)

            ' Obtenemos el id del cliente insertado
            Dim idClienteDespacho As Integer = despachoConsultar("SELECT id FROM ing_clientes WHERE cif='" & textoSql(cifCliente) & "'", bdEmpDespacho).Rows(0)(0)

            ' Los locales del cliente
            Dim tbLocalesCliente As DataTable = modConexionServer.consultar("SELECT * FROM ing_clientes_locales WHERE idcliente=" & rwClienteEmpresa("id") & "", bdEmpresaServer)
            ' Each local of the source customer is copied under the new remote id. This happens
            ' only when the customer is first created, so locals added later are never sent.
            For l As Integer = 0 To tbLocalesCliente.Rows.Count - 1
                despachoExecSql("INSERT INTO ing_clientes_locales (idcliente, via, direccion, numero, escalera, piso, puerta, codigopostal, poblacion, provincia, pais, telefono, telefono2, fax, email, nombrecomercial, papelera, sincronizado) VALUES (" & idClienteDespacho & ", '" & textoSql(tbLocalesCliente.Rows(l)("via")) & "', '" & textoSql(tbLocalesCliente.Rows(l)("direccion")) & "', '" & textoSql(tbLocalesCliente.Rows(l)("numero")) & "', '" & textoSql(tbLocalesCliente.Rows(l)("escalera")) & "', '" & textoSql(tbLocalesCliente.Rows(l)("piso")) & "', '" & textoSql(tbLocalesCliente.Rows(l)("puerta")) & "', '" & textoSql(tbLocalesCliente.Rows(l)("codigopostal")) & "', '" & textoSql(tbLocalesCliente.Rows(l)("poblacion")) & "', '" & textoSql(tbLocalesCliente.Rows(l)("provincia")) & "', '" & textoSql(tbLocalesCliente.Rows(l)("pais")) & "', '" & textoSql(tbLocalesCliente.Rows(l)("telefono")) & "', '" & textoSql(tbLocalesCliente.Rows(l)("telefono2")) & "', '" & textoSql(tbLocalesCliente.Rows(l)("fax")) & "', '" & textoSql(tbLocalesCliente.Rows(l)("email")) & "', '" & textoSql(tbLocalesCliente.Rows(l)("nombrecomercial")) & "', " & tbLocalesCliente.Rows(l)("papelera") & ", '" & formatoFechaHoraDb(Date.Now) & "')", bdEmpDespacho)
            Next

            ' The row is read back so the caller receives the generated id and the stored values.
            rwCliente = despachoConsultar("SELECT * FROM ing_clientes  WHERE cif='" & textoSql(cifCliente) & "'", bdEmpDespacho).Rows(0)

        Else
            rwCliente = tbClientes.Rows(0)
        End If

        Return rwCliente
    End Function
End Module
