' Copies one company's data from a password-protected Jet (Access) database folder into the server
' databases. The company record goes into the common database first, and its new id names the
' per-company database that every later insert targets. Then, depending on the flags, it copies
' staff, product groups with their products, rooms with their tables and floor-plan images,
' customers, and historical invoices with their lines and a payment. Each parent row is inserted,
' its new id is read back with a MAX(id) query, and that id becomes the foreign key for the child
' rows read from the source. All source reads share one module-level OleDb connection.
Imports System.Data.OleDb
Imports MySql.Data.MySqlClient
Module modTaberdic

    ''' <summary>
    ''' Shared source connection. conexionBdTaberdic opens it, consultarTaberdic and every importer
    ''' read through it, and importarDatos closes it at the end.
    ''' </summary>
    Dim conexionTaberdic As New OleDbConnection

    ''' <summary>
    ''' Closes an already open connection first, because ConnectionString cannot be changed while
    ''' the connection is open. Any exception from opening is caught and dropped, so a bad path only
    ''' shows up when the first consultarTaberdic call runs.
    ''' </summary>
    Friend Sub conexionBdTaberdic(rutaBase As String)
        Dim cnnString As String
        cnnString = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & rutaBase & ";Jet OLEDB:Database Password=<DB_PASSWORD>"
        Try
            If conexionTaberdic.State = ConnectionState.Open Then
                conexionTaberdic.Close()
            End If
            conexionTaberdic.ConnectionString = cnnString
            conexionTaberdic.Open()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Runs the query on the shared connection and returns the first table of a new DataSet. The
    ''' statement must therefore return a result set, or Tables(0) does not exist.
    ''' </summary>
    Friend Function consultarTaberdic(ByVal sql As String) As DataTable
        Dim daConsulta As New OleDbDataAdapter
        Dim dsConsulta As New DataSet

        daConsulta = New OleDbDataAdapter(sql, conexionTaberdic)
        daConsulta.Fill(dsConsulta)
        consultarTaberdic = dsConsulta.Tables(0)
    End Function

    ''' <summary>
    ''' Escapes text with the MySQL connector's rules. Every caller then puts the result between
    ''' single quotes in the SQL it builds.
    ''' </summary>
    Private Function cadenaSql(valor As String) As String
        Return MySqlHelper.EscapeString(valor)
    End Function

    ''' <summary>
    ''' ruta is the source folder, and the database file base_comun inside it is opened. Nothing is
    ''' imported when the source has no company row. The year bounds only affect the historical
    ''' invoice query.
    ''' </summary>
    Friend Sub importarDatos(ruta As String, personal As Boolean, productos As Boolean, salones As Boolean, clientes As Boolean, historico As Boolean, ejercicioDesde As Integer, ejercicioHasta As Integer)
        conexionBdTaberdic(ruta & "\base_comun")
        Dim empresa As DataTable = consultarTaberdic("SELECT * From empresas")
        If empresa.Rows.Count = 0 Then
            Exit Sub
        End If
        ' bdEmpresaServer must be set before any importer runs, because all of them and the lookup
        ' functions write to and read from it. For example, a new company id of 7 gives
        ' "gtd_emp7", the same name importarEmpresa passes to actualizaBaseEmpresaServer.
        Dim idEmpresa As Integer = importarEmpresa(empresa)
        bdEmpresaServer = "gtd_emp" & idEmpresa
        ' Every importer below that reports progress resets the bar's Maximum for its own row
        ' count.
        frmProgreso.Show()
        If personal Then
            Dim tbPersonal As DataTable = consultarTaberdic("SELECT * FROM personal")
            importarPersonal(tbPersonal)
        End If
        If productos Then
            Dim tbGrupos As DataTable = consultarTaberdic("SELECT * FROM grupos")
            importarGrupos(tbGrupos)
        End If
        If salones Then
            Dim tbSalones As DataTable = consultarTaberdic("SELECT * FROM salones")
            importarSalones(tbSalones, idEmpresa, ruta)
        End If

        If clientes Then
            Dim tbClientes As DataTable = consultarTaberdic("SELECT * FROM clientes")
            importarClientes(tbClientes)
        End If

        ' Historical invoices resolve staff by name, customers by CIF and products by concept
        ' against rows already in the company database. If personal, clientes or productos were
        ' not imported, in this run or earlier, those ids come out as 0.
        If historico Then

            ' Jet date literals are #month/day/year# and Between is inclusive. For example, 2018
            ' to 2019 selects #1/1/2018# through #12/31/2019#. The RIGHT and LEFT joins keep
            ' invoices that have no staff member or no customer, which then carry NULL in Personal
            ' or cifCliente.
            Dim tbFacturasHistorico As DataTable = consultarTaberdic("SELECT historico.*, clientes.cif AS cifCliente, personal.nombre AS Personal FROM personal RIGHT JOIN (historico LEFT JOIN clientes ON historico.idcliente = clientes.id) ON personal.id = historico.idpersonal WHERE (((historico.fecha) Between #1/1/" & ejercicioDesde & "# And #12/31/" & ejercicioHasta & "#))")
            importarFacturasHistorico(tbFacturasHistorico)
        End If

        ' Closing here ends the source session opened at the start of this method.
        conexionTaberdic.Close()
        frmProgreso.Close()
    End Sub

    ''' <summary>
    ''' For each source invoice, inserts a header, reads back its new id, copies its lines under
    ''' that id, and then adds one payment. Staff and customers are matched by name and CIF rather
    ''' than by source id, because the imported rows received new ids.
    ''' </summary>
    Private Sub importarFacturasHistorico(tbFacturasHistorico As DataTable)
        Dim numReg As Integer = tbFacturasHistorico.Rows.Count
        ' Set one above the highest index later passed to progreso, which is numReg - 1.
        frmProgreso.pbProceso.Maximum = numReg + 1
        For i As Integer = 0 To numReg - 1 Step 1
            Dim idHistorico As Integer = tbFacturasHistorico.Rows(i)("id")
            Dim idpersonal As Integer = 0
            ' A NULL from the outer join leaves the id at 0 instead of running a lookup.
            If Not IsDBNull(tbFacturasHistorico.Rows(i)("Personal")) Then
                idpersonal = buscarIdPersonal(tbFacturasHistorico.Rows(i)("Personal"))
            End If
            ' The source table number is stored unchanged, as importarMesasSalon also does for
            ' lcl_mesas, so the two stay comparable.
            Dim idmesa As Integer = tbFacturasHistorico.Rows(i)("idmesa")
            Dim fecha As String = formatoFechaDb(tbFacturasHistorico.Rows(i)("fecha"))
            Dim hora As String = tbFacturasHistorico.Rows(i)("hora")
            Dim numero As String = tbFacturasHistorico.Rows(i)("numero")
            Dim idcliente As Integer = 0
            If Not IsDBNull(tbFacturasHistorico.Rows(i)("cifCliente")) Then
                idcliente = buscarIdCliente(tbFacturasHistorico.Rows(i)("cifCliente"))
            End If
            Dim total As String = formatoDecimalDb(tbFacturasHistorico.Rows(i)("total"))
            ' The timestamp tags the inserted row so that the MAX(id) query below can pick it out.
            ' The query runs straight after the insert, so several invoices stamped in the same
            ' second still each get the latest id.
            Dim modificacion As String = formatoFechaHoraDb(Date.Now)


            execSql("INSERT INTO ing_facturas (idpersonal, idmesa, fecha, hora, numero, idcliente, importe, estado, modificacion) VALUES (" & idpersonal & ", " & idmesa & ", '" & cadenaSql(fecha) & "', '" & cadenaSql(hora) & "', '" & cadenaSql(numero) & "', " & idcliente & ", '" & cadenaSql(total) & "', 'COBRADO', '" & modificacion & "')", bdEmpresaServer)

            Dim idFactura As Integer = consultar("SELECT max(id) FROM ing_facturas WHERE modificacion='" & modificacion & "'", bdEmpresaServer).Rows(0)(0)

            ' Lines are fetched by the source invoice id but stored under the new idFactura.
            Dim datosPartida As DataTable = consultarTaberdic("SELECT * FROM historico_partidas WHERE idhistorico=" & idHistorico & "")
            importarPartidasHistorico(datosPartida, idFactura)

            ' Every imported invoice gets exactly one cash payment for its full total, matching
            ' the COBRADO state written in its header.
            execSql("INSERT INTO ing_facturascobros (idfactura, fecha, fuente, cobrado, formaCobro) VALUES (" & idFactura & ", '" & cadenaSql(fecha) & "', 'EFECTIVO', '" & cadenaSql(total) & "', 'EFECTIVO')", bdEmpresaServer)

            frmProgreso.progreso(i)
        Next
    End Sub

    ''' <summary>
    ''' The table holds invoice lines, despite its parameter name. The quantity is written to
    ''' cantidad, impresos and cobrados alike, so every line is recorded as fully printed and paid.
    ''' A concept with no matching product is stored with idProducto 0.
    ''' </summary>
    Private Sub importarPartidasHistorico(tbFacturasHistorico As DataTable, idFacturaHistorico As Integer)
        Dim numReg As Integer = tbFacturasHistorico.Rows.Count

        For i As Integer = 0 To numReg - 1 Step 1
            Dim idproducto As Integer = buscarIdProducto(tbFacturasHistorico.Rows(i)("concepto"))
            Dim cantidad As String = formatoDecimalDb(tbFacturasHistorico.Rows(i)("cantidad"))
            Dim precio As String = formatoDecimalDb(tbFacturasHistorico.Rows(i)("precio"))
            Dim total As String = formatoDecimalDb(tbFacturasHistorico.Rows(i)("total"))

            execSql("INSERT INTO ing_facturaspartidas (idfactura, idProducto, cantidad, impresos, cobrados, precio, total, comentarios) VALUES (" & idFacturaHistorico & ", " & idproducto & ", '" & cadenaSql(cantidad) & "', '" & cadenaSql(cantidad) & "', '" & cadenaSql(cantidad) & "', '" & cadenaSql(precio) & "', '" & cadenaSql(total) & "', '')", bdEmpresaServer)
        Next

    End Sub

    ''' <summary>
    ''' Returns the id of the first product whose concept matches exactly, or 0 when there is none.
    ''' Duplicate concepts resolve to whichever row the server returns first.
    ''' </summary>
    Private Function buscarIdProducto(concepto As String) As Integer
        buscarIdProducto = 0
        Dim tbConsulta As DataTable = consultar("SELECT * FROM alm_productos WHERE concepto='" & cadenaSql(concepto) & "'", bdEmpresaServer)
        If tbConsulta.Rows.Count > 0 Then
            buscarIdProducto = tbConsulta.Rows(0)("id")
        End If
    End Function

    ''' <summary>
    ''' Returns the first staff id with this exact name, or 0 when there is none. Two staff members
    ''' sharing a name map to the same id.
    ''' </summary>
    Private Function buscarIdPersonal(nombre As String) As Integer
        buscarIdPersonal = 0
        Dim tbConsulta As DataTable = consultar("SELECT * FROM rrhh_personal WHERE nombre='" & cadenaSql(nombre) & "'", bdEmpresaServer)
        If tbConsulta.Rows.Count > 0 Then
            buscarIdPersonal = tbConsulta.Rows(0)("id")
        End If
    End Function

    ''' <summary>
    ''' Returns the first customer id with this CIF, or 0 when there is none. An empty CIF matches
    ''' any customer imported with an empty CIF.
    ''' </summary>
    Private Function buscarIdCliente(cif As String) As Integer
        buscarIdCliente = 0
        Dim tbConsulta As DataTable = consultar("SELECT * FROM ing_clientes WHERE cif='" & cadenaSql(cif) & "'", bdEmpresaServer)
        If tbConsulta.Rows.Count > 0 Then
            buscarIdCliente = tbConsulta.Rows(0)("id")
        End If
    End Function

    ''' <summary>
    ''' Each source customer becomes one ing_clientes row plus one ing_clientes_locales row linked
    ''' by the new id. NULL source fields become empty strings. The single source name fills both
    ''' nombrecomercial and nombre, and surnames stay empty.
    ''' </summary>
    Private Sub importarClientes(tbClientes As DataTable)
        Dim numReg As Integer = tbClientes.Rows.Count
        frmProgreso.pbProceso.Maximum = numReg + 1
        For i As Integer = 0 To numReg - 1 Step 1
            Dim nombrecomercial As String = If(IsDBNull(tbClientes.Rows(i)("nombre")), String.Empty, tbClientes.Rows(i)("nombre").ToString())
            Dim nombre As String = If(IsDBNull(tbClientes.Rows(i)("nombre")), String.Empty, tbClientes.Rows(i)("nombre").ToString())
            Dim apellido1 As String = ""
            Dim apellido2 As String = ""
            Dim via As String = If(IsDBNull(tbClientes.Rows(i)("via")), String.Empty, tbClientes.Rows(i)("via").ToString())
            Dim direccion As String = If(IsDBNull(tbClientes.Rows(i)("direccion")), String.Empty, tbClientes.Rows(i)("direccion").ToString())
            Dim numero As String = If(IsDBNull(tbClientes.Rows(i)("numero")), String.Empty, tbClientes.Rows(i)("numero").ToString())
            Dim escalera As String = If(IsDBNull(tbClientes.Rows(i)("escalera")), String.Empty, tbClientes.Rows(i)("escalera").ToString())
            Dim piso As String = If(IsDBNull(tbClientes.Rows(i)("piso")), String.Empty, tbClientes.Rows(i)("piso").ToString())
            Dim puerta As String = If(IsDBNull(tbClientes.Rows(i)("puerta")), String.Empty, tbClientes.Rows(i)("puerta").ToString())
            Dim codigopostal As String = If(IsDBNull(tbClientes.Rows(i)("codigopostal")), String.Empty, tbClientes.Rows(i)("codigopostal").ToString())
            Dim poblacion As String = If(IsDBNull(tbClientes.Rows(i)("poblacion")), String.Empty, tbClientes.Rows(i)("poblacion").ToString())
            Dim Provincia As String = If(IsDBNull(tbClientes.Rows(i)("Provincia")), String.Empty, tbClientes.Rows(i)("Provincia").ToString())
            Dim Pais As String = If(IsDBNull(tbClientes.Rows(i)("Pais")), String.Empty, tbClientes.Rows(i)("Pais").ToString())
            Dim cif As String = If(IsDBNull(tbClientes.Rows(i)("cif")), String.Empty, tbClientes.Rows(i)("cif").ToString())
            Dim telefono As String = If(IsDBNull(tbClientes.Rows(i)("telefono")), String.Empty, tbClientes.Rows(i)("telefono").ToString())
            Dim telefono2 As String = If(IsDBNull(tbClientes.Rows(i)("telefono2")), String.Empty, tbClientes.Rows(i)("telefono2").ToString())
            Dim fax As String = If(IsDBNull(tbClientes.Rows(i)("fax")), String.Empty, tbClientes.Rows(i)("fax").ToString())
            Dim email As String = If(IsDBNull(tbClientes.Rows(i)("email")), String.Empty, tbClientes.Rows(i)("email").ToString())

            ' Imported customers get cash payment, zero instalments, empty payment slots and IBAN,
            ' and False for imprimircuentaempresa.
            Dim formaPago As String = "EFECTIVO"
            execSql("INSERT INTO ing_clientes (nombrecomercial, nombre, apellido1, apellido2, via, direccion, numero, escalera, piso, puerta, codigopostal, poblacion, Provincia, Pais, cif, telefono, telefono2, fax, email, formapago, numpagos, pago1, pago2, pago3, pago4, iban, imprimircuentaempresa)VALUES ('" & cadenaSql(nombrecomercial) & "', '" & cadenaSql(nombre) & "', '" & cadenaSql(apellido1) & "',  '" & cadenaSql(apellido2) & "', '" & cadenaSql(via) & "', '" & cadenaSql(direccion) & "', '" & cadenaSql(numero) & "', '" & cadenaSql(escalera) & "', '" & cadenaSql(piso) & "', '" & cadenaSql(puerta) & "', '" & cadenaSql(codigopostal) & "', '" & cadenaSql(poblacion) & "', '" & cadenaSql(Provincia) & "', '" & cadenaSql(Pais) & "', '" & cadenaSql(cif) & "', '" & cadenaSql(telefono) & "', '" & cadenaSql(telefono2) & "', '" & cadenaSql(fax) & "','" & cadenaSql(email) & "', '" & formaPago & "', 0, '', '', '', '', '', False)", bdEmpresaServer)

            ' No timestamp is stored for customers, so the highest id in the whole table is taken
            ' as the row just inserted.
            Dim idcliente = consultar("SELECT Max(ing_clientes.id) AS MaxDeid FROM ing_clientes", bdEmpresaServer).Rows(0)("MaxDeid")
            execSql("INSERT INTO ing_clientes_locales (idcliente, nombrecomercial, via, direccion, numero, escalera, piso, puerta, codigopostal, poblacion, Provincia, Pais, telefono, telefono2, fax, email) VALUES (" & idcliente & ", '" & cadenaSql(nombrecomercial) & "', '" & cadenaSql(via) & "', '" & cadenaSql(direccion) & "', '" & cadenaSql(numero) & "', '" & cadenaSql(escalera) & "','" & cadenaSql(piso) & "', '" & cadenaSql(puerta) & "', '" & cadenaSql(codigopostal) & "', '" & cadenaSql(poblacion) & "','" & cadenaSql(Provincia) & "', '" & cadenaSql(Pais) & "', '" & cadenaSql(telefono) & "', '" & cadenaSql(telefono2) & "', '" & cadenaSql(fax) & "', '" & cadenaSql(email) & "')", bdEmpresaServer)


            frmProgreso.progreso(i)
        Next
    End Sub

    ''' <summary>
    ''' For each source room, inserts the room, reads back its new id, copies its floor-plan file if
    ''' there is one, and copies its tables under the new id. rutaPlano is the same source folder
    ''' passed to importarDatos.
    ''' </summary>
    Private Sub importarSalones(tbSalones As DataTable, idEmpresa As Integer, rutaPlano As String)
        Dim numReg As Integer = tbSalones.Rows.Count
        frmProgreso.pbProceso.Maximum = numReg + 1
        For i As Integer = 0 To numReg - 1 Step 1
            Dim idSalon As Integer = tbSalones.Rows(i)("id")
            Dim nombre As String = tbSalones.Rows(i)("nombre")
            Dim color As String = tbSalones.Rows(i)("color")
            Dim modificacion As String = formatoFechaHoraDb(Date.Now)

            execSql("INSERT INTO lcl_salones (nombre, color, modificacion) VALUES ('" & cadenaSql(nombre) & "',  '" & cadenaSql(color) & "', '" & modificacion & "')", bdEmpresaServer)
            ' The modificacion value written just above narrows the MAX(id) to this room's insert.
            Dim idSalonCentral As Integer = consultar("SELECT MAX(id) FROM lcl_salones WHERE modificacion='" & modificacion & "'", bdEmpresaServer).Rows(0)(0)

            ' Floor plans go into the web folder of the central server. When the server is not
            ' localhost, that folder is reached through a UNC share named after the server. On
            ' Windows "C:\" is a root and the program folder drops out; under Mono "C:/" is a folder
            ' beside the program.
            Dim rutaImagen As String = IO.Path.Combine(My.Application.Info.DirectoryPath, "C:" & IO.Path.DirectorySeparatorChar, "wamp64", "www", NOMBREAPP, "archivo", "emp_" & idEmpresa, "planos")
            ' For example, a configured server value of srv1 and company 7 gives
            ' \\srv1\wamp64\www\<NOMBREAPP>\archivo\emp_7\planos.
            If RWCONTROL("servidor") <> "localhost" Then
                rutaImagen = "\\" & RWCONTROL("servidor") & "\wamp64\www\" & NOMBREAPP & "\archivo\emp_" & idEmpresa & "\planos"
            End If
            ' CreateDirectory also builds any missing parent folders, so the first room creates
            ' the whole tree.
            If Not IO.Directory.Exists(rutaImagen) Then
                IO.Directory.CreateDirectory(rutaImagen)
            End If
            ' The source plan file has no extension and is named by the source room id. The copy
            ' is renamed to the new room id, so plano_3 might become plano_12. A room without a
            ' plan file is skipped silently.
            Dim archivoImagen As String = rutaPlano & "\plano_" & idSalon
            If IO.File.Exists(archivoImagen) Then
                FileCopy(archivoImagen, (rutaImagen & "\plano_" & idSalonCentral))
            End If

            Dim datosMesas As DataTable = consultarTaberdic("SELECT * FROM salones_mesas WHERE idsalon=" & idSalon & "")
            importarMesasSalon(datosMesas, idSalonCentral)

            frmProgreso.progreso(i)
        Next
    End Sub

    ''' <summary>
    ''' idSalon is the new server room id, while idMesa keeps the source table number that
    ''' historical invoices refer to.
    ''' </summary>
    Private Sub importarMesasSalon(tbMesasSalon As DataTable, idSalon As Integer)
        Dim numReg As Integer = tbMesasSalon.Rows.Count
        For i As Integer = 0 To numReg - 1 Step 1
            Dim idMesa As Integer = tbMesasSalon.Rows(i)("idmesa")
            Dim nombre As String = tbMesasSalon.Rows(i)("nombre")
            Dim tamaño As String = formatoDecimalDb(tbMesasSalon.Rows(i)("tamaño"))
            Dim x As Integer = tbMesasSalon.Rows(i)("x")
            Dim y As Integer = tbMesasSalon.Rows(i)("y")
            ' When concatenated below, a Boolean becomes the text True or False, which is written
            ' as a bare literal.
            Dim rotar As Boolean = tbMesasSalon.Rows(i)("rotar")

            execSql("INSERT INTO lcl_mesas (idsalon, idmesa, nombre, tamaño, x, y, rotar) VALUES (" & idSalon & ", " & idMesa & " , '" & cadenaSql(nombre) & "', '" & cadenaSql(tamaño) & "', " & x & ", " & y & ", " & rotar & ")", bdEmpresaServer)

        Next

    End Sub

    ''' <summary>
    ''' Each source group is inserted with its name as concepto, its new id is read back through the
    ''' modificacion stamp, and its products are copied under that id. Products are only imported
    ''' through their group, so products whose idgrupo matches no group are not copied.
    ''' </summary>
    Private Sub importarGrupos(tbGrupos As DataTable)
        Dim numReg As Integer = tbGrupos.Rows.Count
        frmProgreso.pbProceso.Maximum = numReg + 1
        For i As Integer = 0 To numReg - 1 Step 1
            Dim idgrupo As Integer = tbGrupos.Rows(i)("id")
            Dim nombre As String = tbGrupos.Rows(i)("nombre")
            Dim impresora As String = tbGrupos.Rows(i)("impresora")
            Dim color As String = tbGrupos.Rows(i)("color")
            Dim visible As Boolean = tbGrupos.Rows(i)("visible")
            Dim modificacion As String = formatoFechaHoraDb(Date.Now)


            execSql("INSERT INTO alm_grupos (concepto, impresora, color, visible, modificacion) VALUES ('" & cadenaSql(nombre) & "', '" & cadenaSql(impresora) & "', '" & cadenaSql(color) & "', " & visible & ", '" & modificacion & "')", bdEmpresaServer)

            Dim idGrupoCentral As Integer = consultar("SELECT MAX(id) FROM alm_grupos WHERE modificacion='" & modificacion & "'", bdEmpresaServer).Rows(0)(0)

            Dim datosProductos As DataTable = consultarTaberdic("SELECT * FROM productos WHERE idgrupo=" & idgrupo & "")
            importarProductos(datosProductos, idGrupoCentral)

            frmProgreso.progreso(i)
        Next
    End Sub

    ''' <summary>
    ''' NULL fields become empty strings, so a missing price reaches formatoDecimalDb as an empty
    ''' string. Every product gets tipoiva REDUCIDO. The concept written here is the text
    ''' buscarIdProducto later matches against invoice lines.
    ''' </summary>
    Private Sub importarProductos(tbProductos As DataTable, idGrupo As Integer)
        Dim numReg As Integer = tbProductos.Rows.Count
        For i As Integer = 0 To numReg - 1 Step 1
            Dim nombre As String = If(IsDBNull(tbProductos.Rows(i)("nombre")), String.Empty, tbProductos.Rows(i)("nombre").ToString())
            Dim precio As String = If(IsDBNull(tbProductos.Rows(i)("precio")), String.Empty, tbProductos.Rows(i)("precio").ToString())
            Dim color As String = If(IsDBNull(tbProductos.Rows(i)("color")), String.Empty, tbProductos.Rows(i)("color").ToString())

            execSql("INSERT INTO alm_productos (idgrupo, concepto, precio_venta, tipoiva, color) VALUES (" & idGrupo & ", '" & cadenaSql(nombre) & "', '" & cadenaSql(formatoDecimalDb(precio)) & "', 'REDUCIDO', '" & cadenaSql(color) & "')", bdEmpresaServer)
        Next
    End Sub

    ''' <summary>
    ''' Staff rows are inserted without reading back their ids. Historical invoices find them again
    ''' by nombre through buscarIdPersonal.
    ''' </summary>
    Private Sub importarPersonal(tbPersonal As DataTable)


        Dim numReg As Integer = tbPersonal.Rows.Count
        frmProgreso.pbProceso.Maximum = numReg + 1

        For i As Integer = 0 To numReg - 1 Step 1
            Dim nombre As String = If(IsDBNull(tbPersonal.Rows(i)("nombre")), String.Empty, tbPersonal.Rows(i)("nombre").ToString())
            Dim telefono As String = If(IsDBNull(tbPersonal.Rows(i)("telefono")), String.Empty, tbPersonal.Rows(i)("telefono").ToString())
            Dim clave As String = If(IsDBNull(tbPersonal.Rows(i)("clave")), String.Empty, tbPersonal.Rows(i)("clave").ToString())
            Dim color As String = If(IsDBNull(tbPersonal.Rows(i)("color")), String.Empty, tbPersonal.Rows(i)("color").ToString())
            ' The stamp is stored with the row but is not read back in this method.
            Dim modificacion As String = formatoFechaHoraDb(Date.Now)

            execSql("INSERT INTO rrhh_personal (nombre, telefono, clave, color, modificacion) VALUES ('" & cadenaSql(nombre) & "', '" & cadenaSql(telefono) & "', '" & cadenaSql(clave) & "', '" & cadenaSql(color) & "', '" & modificacion & "')", bdEmpresaServer)

            frmProgreso.progreso(i)
        Next
    End Sub

    ''' <summary>
    ''' Only the first company row is used, even when the source holds several. The company is
    ''' written to bdComunServer, its new id is read back, a matching empresa_locales row is added,
    ''' and actualizaBaseEmpresaServer is called with the per-company database name. The new id is
    ''' returned to importarDatos.
    ''' </summary>
    Friend Function importarEmpresa(tbEmpresas As DataTable) As Integer
        Dim fila As DataRow = tbEmpresas.Rows(0)
        importarEmpresa = 0
        ' Every NULL source field is turned into an empty string, so the inserts below never
        ' receive DBNull.
        Dim nombrecomercial As String = If(IsDBNull(fila("nombrecomercial")), String.Empty, fila("nombrecomercial").ToString())
        Dim nombre As String = If(IsDBNull(fila("nombre")), String.Empty, fila("nombre").ToString())
        Dim apellido1 As String = String.Empty
        Dim apellido2 As String = String.Empty
        Dim via As String = If(IsDBNull(fila("via")), String.Empty, fila("via").ToString())
        Dim direccion As String = If(IsDBNull(fila("direccion")), String.Empty, fila("direccion").ToString())
        Dim numero As String = If(IsDBNull(fila("numero")), String.Empty, fila("numero").ToString())
        Dim escalera As String = If(IsDBNull(fila("escalera")), String.Empty, fila("escalera").ToString())
        Dim piso As String = If(IsDBNull(fila("piso")), String.Empty, fila("piso").ToString())
        Dim puerta As String = If(IsDBNull(fila("puerta")), String.Empty, fila("puerta").ToString())
        Dim codigopostal As String = If(IsDBNull(fila("codigopostal")), String.Empty, fila("codigopostal").ToString())
        Dim poblacion As String = If(IsDBNull(fila("poblacion")), String.Empty, fila("poblacion").ToString())
        Dim provincia As String = If(IsDBNull(fila("Provincia")), String.Empty, fila("Provincia").ToString())
        Dim Pais As String = If(IsDBNull(fila("Pais")), String.Empty, fila("Pais").ToString())
        Dim cif As String = If(IsDBNull(fila("cif")), String.Empty, fila("cif").ToString())
        Dim telefono As String = If(IsDBNull(fila("telefono")), String.Empty, fila("telefono").ToString())
        Dim telefono2 As String = If(IsDBNull(fila("telefono2")), String.Empty, fila("telefono2").ToString())
        Dim fax As String = If(IsDBNull(fila("fax")), String.Empty, fila("fax").ToString())
        Dim email As String = If(IsDBNull(fila("email")), String.Empty, fila("email").ToString())

        ' Every imported company gets iva REDUCIDO, and the registry fields are written empty.
        Dim iva As String = "REDUCIDO"

        Dim recargo As String = String.Empty
        Dim provinciaregistro As String = String.Empty
        Dim tomo As String = String.Empty
        Dim libro As String = String.Empty
        Dim seccion As String = String.Empty
        Dim folio As String = String.Empty
        Dim hoja As String = String.Empty

        execSql("INSERT INTO empresas (nombrecomercial, nombre, apellido1, apellido2, via, direccion, numero, escalera, piso, puerta, codigopostal, poblacion, provincia, pais, cif, telefono, telefono2, fax, email, iva, recargo, provinciaregistro, tomo, libro, seccion, folio, hoja)VALUES ('" & cadenaSql(nombrecomercial) & "','" & cadenaSql(nombre) & "', '" & cadenaSql(apellido1) & "', '" & cadenaSql(apellido2) & "', '" & cadenaSql(via) & "', '" & cadenaSql(direccion) & "', '" & cadenaSql(numero) & "', '" & cadenaSql(escalera) & "', '" & cadenaSql(piso) & "', '" & cadenaSql(puerta) & "', '" & cadenaSql(codigopostal) & "', '" & cadenaSql(poblacion) & "', '" & cadenaSql(provincia) & "', '" & cadenaSql(Pais) & "', '" & cadenaSql(cif) & "', '" & cadenaSql(telefono) & "', '" & cadenaSql(telefono2) & "', '" & cadenaSql(fax) & "','" & cadenaSql(email) & "', '" & iva & "', False, '" & provinciaregistro & "' , '" & tomo & "' , '" & libro & "' , '" & seccion & "' , '" & folio & "' , '" & hoja & "')", bdComunServer)


        ' Assigning to the function name sets the return value here, and the same value then
        ' supplies the idempresa below and the database name. No timestamp is used, so the highest
        ' id in empresas is taken as the one just inserted.
        importarEmpresa = consultar("SELECT Max(empresas.id) AS MaxDeid FROM empresas", bdComunServer).Rows(0)(0)
        'Actualiza tabla empresa_locales en comun
        execSql("INSERT INTO empresa_locales (idempresa, nombrecomercial, via, direccion, numero, escalera, piso, puerta, codigopostal, poblacion, Provincia, Pais, telefono, telefono2, fax, email) VALUES (" & importarEmpresa & ", '" & cadenaSql(nombrecomercial) & "', '" & cadenaSql(via) & "', '" & cadenaSql(direccion) & "', '" & cadenaSql(numero) & "', '" & cadenaSql(escalera) & "','" & cadenaSql(piso) & "', '" & cadenaSql(puerta) & "', '" & cadenaSql(codigopostal) & "', '" & cadenaSql(poblacion) & "','" & cadenaSql(provincia) & "', '" & cadenaSql(Pais) & "', '" & cadenaSql(telefono) & "', '" & cadenaSql(telefono2) & "', '" & cadenaSql(fax) & "', '" & cadenaSql(email) & "')", bdComunServer)

        'Actualiza tablas empresas

        actualizaBaseEmpresaServer("gtd_emp" & importarEmpresa)

    End Function

End Module
