' Brings the shared server database named by bdComunServer up to the expected schema and fills its
' lookup tables. actualizaBaseComunServer walks through fifteen steps in a fixed order and reports
' each one to frmProgreso. It first creates the database, then for each table creates a bare table
' holding only an auto-increment id and adds every other column with its own ALTER TABLE. The
' CREATE TABLE and ALTER statements go through helpers that catch and print exceptions, so the
' routine can run again on an existing database: statements that fail are printed and the rest
' still run. Lookup tables are seeded from XML files in the application directory, but only when
' they hold no rows.
Imports MySql.Data
Imports MySql.Data.MySqlClient

Module modBaseServerComun
    ''' <summary>
    ''' Shared connection for this module; it is only assigned at the start of
    ''' actualizaBaseComunServer, so crearBd relies on that routine having set it first.
    ''' </summary>
    Private conexion As MySqlConnection


    ''' <summary>
    ''' Runs the whole migration on the caller's thread. Each table block follows the same pattern:
    ''' advance the progress step, create the table, add columns in their final order and, for
    ''' lookup tables, seed from XML when empty. Tables that declare a foreign key to empresas come
    ''' after the empresas block, so the referenced table exists when the constraint is added.
    ''' </summary>
    Public Sub actualizaBaseComunServer()
        conexion = conexionServidor
        frmProgreso.Show()
        ' Fifteen matches the number of times passo is incremented below, so the last step fills
        ' the bar.
        frmProgreso.pbProceso.Maximum = 15
        ' Thread.Sleep takes milliseconds, so each step pauses for 2 ms.
        Dim tiempoEspera As Integer = 2
        Dim passo As Integer = 0

        ' The database has to exist before ChangeDatabase can switch the connection to it; if it
        ' already exists, the CREATE fails and crearBd only prints the error.
        crearBd(bdComunServer)
        ' From here on, statements sent over the shared connection address the common database.
        conexion.ChangeDatabase(bdComunServer)
        passo += 1
        ' passo counts the steps finished so far, and progreso receives it as the new position.
        frmProgreso.progreso(passo)
        Threading.Thread.Sleep(tiempoEspera)

        ' tabla de usuarios
        Dim tabla As String = "usuarios"
        actualizartablas(tabla)
        ' Each column is added in its own statement, so a column that already exists only fails
        ' that one statement. AFTER chains each new column behind the previous one, which gives
        ' id, nombre, clave, estado on a fresh table.
        actualizarCampos("ALTER TABLE " & tabla & " ADD COLUMN nombre VARCHAR(15) AFTER id")
        actualizarCampos("ALTER TABLE " & tabla & " ADD COLUMN clave VARCHAR(15) AFTER nombre")
        actualizarCampos("ALTER TABLE " & tabla & " ADD COLUMN estado VARCHAR(15) AFTER clave")
        '' tabla de tareas
        passo += 1
        frmProgreso.progreso(passo)
        Threading.Thread.Sleep(tiempoEspera)
        tabla = "tareas"
        actualizartablas(tabla)
        actualizarCampos("ALTER TABLE " & tabla & " ADD COLUMN idempresa INT(6) AFTER id")
        actualizarCampos("ALTER TABLE " & tabla & " ADD COLUMN fecha DATE AFTER idempresa")
        actualizarCampos("ALTER TABLE " & tabla & " ADD COLUMN descripcion VARCHAR(100) AFTER fecha")
        actualizarCampos("ALTER TABLE " & tabla & " ADD COLUMN notas TEXT AFTER descripcion")
        actualizarCampos("ALTER TABLE " & tabla & " ADD COLUMN origen VARCHAR(60) AFTER notas")
        ' idorigen defaults to 0 and realizada to false, so rows inserted without these columns
        ' hold 0 and false. MySQL stores BOOLEAN as TINYINT(1).
        actualizarCampos("ALTER TABLE " & tabla & " ADD COLUMN idorigen INT(11) DEFAULT 0 AFTER origen")
        actualizarCampos("ALTER TABLE " & tabla & " ADD COLUMN realizada BOOLEAN DEFAULT False  AFTER idorigen")

        '' tabla de empresas
        passo += 1
        frmProgreso.progreso(passo)
        Threading.Thread.Sleep(tiempoEspera)
        tabla = "empresas"
        actualizartablas(tabla)
        ' The four id columns default to 0 rather than NULL, so empresas rows created without them
        ' still hold a number.
        actualizarCampos("ALTER TABLE " & tabla & " ADD COLUMN iddespacho INT(11) DEFAULT '0' AFTER id")
        actualizarCampos("ALTER TABLE " & tabla & " ADD COLUMN idActividadDespacho INT(11) DEFAULT '0' AFTER iddespacho")
        actualizarCampos("ALTER TABLE " & tabla & " ADD COLUMN idUsuarioDespacho INT(11) DEFAULT '0' AFTER idActividadDespacho")
        actualizarCampos("ALTER TABLE " & tabla & " ADD COLUMN idenficicacionInformes INT(11) DEFAULT '0' AFTER idUsuarioDespacho")
        actualizarCampos("ALTER TABLE " & tabla & " ADD COLUMN nombrecomercial VARCHAR(55) AFTER idenficicacionInformes")
        actualizarCampos("ALTER TABLE " & tabla & " ADD COLUMN nombre VARCHAR(55) AFTER nombrecomercial")
        actualizarCampos("ALTER TABLE " & tabla & " ADD COLUMN apellido1 VARCHAR(55) AFTER nombre")
        actualizarCampos("ALTER TABLE " & tabla & " ADD COLUMN apellido2 VARCHAR(55) AFTER apellido1")
        actualizarCampos("ALTER TABLE " & tabla & " ADD COLUMN via VARCHAR(25) AFTER apellido2")
        actualizarCampos("ALTER TABLE " & tabla & " ADD COLUMN direccion VARCHAR(55) AFTER via")
        actualizarCampos("ALTER TABLE " & tabla & " ADD COLUMN numero VARCHAR(25) AFTER direccion")
        actualizarCampos("ALTER TABLE " & tabla & " ADD COLUMN escalera VARCHAR(255) AFTER numero")
        actualizarCampos("ALTER TABLE " & tabla & " ADD COLUMN piso VARCHAR(25) AFTER escalera")
        actualizarCampos("ALTER TABLE " & tabla & " ADD COLUMN puerta VARCHAR(25) AFTER piso")
        actualizarCampos("ALTER TABLE " & tabla & " ADD COLUMN codigopostal VARCHAR(25) AFTER puerta")
        actualizarCampos("ALTER TABLE " & tabla & " ADD COLUMN poblacion VARCHAR(55) AFTER codigopostal")
        actualizarCampos("ALTER TABLE " & tabla & " ADD COLUMN Provincia VARCHAR(55) AFTER poblacion")
        actualizarCampos("ALTER TABLE " & tabla & " ADD COLUMN Pais VARCHAR(55) AFTER Provincia")
        actualizarCampos("ALTER TABLE " & tabla & " ADD COLUMN cif VARCHAR(25) AFTER Pais")
        actualizarCampos("ALTER TABLE " & tabla & " ADD COLUMN telefono VARCHAR(25) AFTER cif")
        actualizarCampos("ALTER TABLE " & tabla & " ADD COLUMN telefono2 VARCHAR(25) AFTER telefono")
        actualizarCampos("ALTER TABLE " & tabla & " ADD COLUMN fax VARCHAR(25) AFTER telefono2")
        actualizarCampos("ALTER TABLE " & tabla & " ADD COLUMN email VARCHAR(55) AFTER fax")
        actualizarCampos("ALTER TABLE " & tabla & " ADD COLUMN web VARCHAR(55) AFTER email")
        actualizarCampos("ALTER TABLE " & tabla & " ADD COLUMN nombre_contacto VARCHAR(55) AFTER web")
        actualizarCampos("ALTER TABLE " & tabla & " ADD COLUMN cargo_contacto VARCHAR(55) AFTER nombre_contacto")
        actualizarCampos("ALTER TABLE " & tabla & " ADD COLUMN telefono_contacto VARCHAR(25) AFTER cargo_contacto")
        actualizarCampos("ALTER TABLE " & tabla & " ADD COLUMN email_contacto VARCHAR(55) AFTER telefono_contacto")
        actualizarCampos("ALTER TABLE " & tabla & " ADD COLUMN iva VARCHAR(25) AFTER email_contacto")
        actualizarCampos("ALTER TABLE " & tabla & " ADD COLUMN recargo BOOLEAN DEFAULT False  AFTER iva")
        actualizarCampos("ALTER TABLE " & tabla & " ADD COLUMN provinciaregistro VARCHAR(55) AFTER recargo")
        actualizarCampos("ALTER TABLE " & tabla & " ADD COLUMN tomo VARCHAR(25) AFTER provinciaregistro")
        actualizarCampos("ALTER TABLE " & tabla & " ADD COLUMN libro VARCHAR(25) AFTER tomo")
        actualizarCampos("ALTER TABLE " & tabla & " ADD COLUMN seccion VARCHAR(25) AFTER libro")
        actualizarCampos("ALTER TABLE " & tabla & " ADD COLUMN folio VARCHAR(25) AFTER seccion")
        actualizarCampos("ALTER TABLE " & tabla & " ADD COLUMN hoja VARCHAR(25) AFTER folio")
        actualizarCampos("ALTER TABLE " & tabla & " ADD COLUMN inscripcion VARCHAR(25) AFTER hoja")
        actualizarCampos("ALTER TABLE " & tabla & " ADD COLUMN fecharegistro DATE AFTER inscripcion")
        actualizarCampos("ALTER TABLE " & tabla & " ADD COLUMN escificacionfactura TEXT AFTER fecharegistro")
        actualizarCampos("ALTER TABLE " & tabla & " ADD COLUMN emailservidor VARCHAR(55) DEFAULT '' AFTER escificacionfactura")
        actualizarCampos("ALTER TABLE " & tabla & " ADD COLUMN emailservidorImap VARCHAR(55) DEFAULT '' AFTER emailservidor")
        actualizarCampos("ALTER TABLE " & tabla & " ADD COLUMN emailclave VARCHAR(55) DEFAULT '' AFTER emailservidorImap")
        actualizarCampos("ALTER TABLE " & tabla & " ADD COLUMN emailSsl BOOLEAN DEFAULT True AFTER emailclave")
        actualizarCampos("ALTER TABLE " & tabla & " ADD COLUMN rgseaa VARCHAR(25) AFTER emailSsl")
        ' When the column is first added, rows already in empresas receive its default, here 'QR',
        ' as do later rows that do not set it.
        actualizarCampos("ALTER TABLE " & tabla & " ADD COLUMN lectorCodigos VARCHAR(25) DEFAULT 'QR' AFTER rgseaa")
        actualizarCampos("ALTER TABLE " & tabla & " ADD COLUMN pieTicket VARCHAR(255) DEFAULT '' AFTER lectorCodigos")
        actualizarCampos("ALTER TABLE " & tabla & " ADD COLUMN pc_grupal BOOLEAN DEFAULT False  AFTER pieTicket")
        actualizarCampos("ALTER TABLE " & tabla & " ADD COLUMN pedidos_llevar BOOLEAN DEFAULT False  AFTER pc_grupal")
        actualizarCampos("ALTER TABLE " & tabla & " ADD COLUMN reciboEnFraccionado BOOLEAN DEFAULT False AFTER pedidos_llevar")
        ' The last column in the chain has no default, so rows already in empresas get NULL in it.
        actualizarCampos("ALTER TABLE " & tabla & " ADD COLUMN fechaVerifactu DATE AFTER reciboEnFraccionado")


        '' tabla de empresas locales

        passo += 1
        frmProgreso.progreso(passo)
        Threading.Thread.Sleep(tiempoEspera)
        tabla = "empresa_locales"
        actualizartablas(tabla)
        ' idempresa is added before the foreign key at the end of this block, which needs the
        ' column to exist.
        actualizarCampos("ALTER TABLE " & tabla & " ADD COLUMN idempresa INT(11) AFTER id")
        actualizarCampos("ALTER TABLE " & tabla & " ADD COLUMN via VARCHAR(255) AFTER idempresa")
        actualizarCampos("ALTER TABLE " & tabla & " ADD COLUMN direccion VARCHAR(255) AFTER via")
        actualizarCampos("ALTER TABLE " & tabla & " ADD COLUMN numero VARCHAR(255) AFTER direccion")
        actualizarCampos("ALTER TABLE " & tabla & " ADD COLUMN escalera VARCHAR(255) AFTER numero")
        actualizarCampos("ALTER TABLE " & tabla & " ADD COLUMN piso VARCHAR(255) AFTER escalera")
        actualizarCampos("ALTER TABLE " & tabla & " ADD COLUMN puerta VARCHAR(255) AFTER piso")
        actualizarCampos("ALTER TABLE " & tabla & " ADD COLUMN codigopostal VARCHAR(255) AFTER puerta")
        actualizarCampos("ALTER TABLE " & tabla & " ADD COLUMN poblacion VARCHAR(255) AFTER codigopostal")
        actualizarCampos("ALTER TABLE " & tabla & " ADD COLUMN provincia VARCHAR(255) AFTER poblacion")
        actualizarCampos("ALTER TABLE " & tabla & " ADD COLUMN pais VARCHAR(255) AFTER provincia")
        actualizarCampos("ALTER TABLE " & tabla & " ADD COLUMN telefono VARCHAR(255) AFTER pais")
        actualizarCampos("ALTER TABLE " & tabla & " ADD COLUMN telefono2 VARCHAR(255) AFTER telefono")
        actualizarCampos("ALTER TABLE " & tabla & " ADD COLUMN fax VARCHAR(255) AFTER telefono2")
        actualizarCampos("ALTER TABLE " & tabla & " ADD COLUMN email VARCHAR(255) AFTER fax")
        actualizarCampos("ALTER TABLE " & tabla & " ADD COLUMN nombrecomercial VARCHAR(255) AFTER email")

        ' Links each local to its empresas row, so deleting or renumbering a company deletes or
        ' updates its locales. The constraint name is built from the table name, here
        ' empresas_empresa_locales. On a rerun the duplicate constraint fails inside
        ' actualizarCampos and is only printed.
        actualizarCampos("ALTER TABLE " & tabla & " ADD CONSTRAINT empresas_" & tabla & " FOREIGN KEY (idempresa) REFERENCES empresas(id) On DELETE CASCADE On UPDATE CASCADE")

        '' tabla de cuentasbancarias

        passo += 1
        frmProgreso.progreso(passo)
        Threading.Thread.Sleep(tiempoEspera)
        tabla = "cuentasbancarias"
        actualizartablas(tabla)
        actualizarCampos("ALTER TABLE " & tabla & " ADD COLUMN idempresa INT(6) AFTER id")
        actualizarCampos("ALTER TABLE " & tabla & " ADD COLUMN cuentabanco VARCHAR(255) AFTER idempresa")
        actualizarCampos("ALTER TABLE " & tabla & " ADD COLUMN sufijo VARCHAR(5) AFTER cuentabanco")
        actualizarCampos("ALTER TABLE " & tabla & " ADD COLUMN pordefecto VARCHAR(255) AFTER sufijo")
        ' Same cascade rule under the name empresas_cuentasbancarias, so bank accounts follow
        ' their company.
        actualizarCampos("ALTER TABLE " & tabla & " ADD CONSTRAINT empresas_" & tabla & " FOREIGN KEY (idempresa) REFERENCES empresas(id) On DELETE CASCADE On UPDATE CASCADE")

        '' tabla de imagenes

        passo += 1
        frmProgreso.progreso(passo)
        Threading.Thread.Sleep(tiempoEspera)
        ' This prints before tabla is reassigned, so the console shows the table handled in the
        ' previous step, here cuentasbancarias.
        Console.WriteLine(tabla)
        tabla = "imagenes"
        actualizartablas(tabla)
        actualizarCampos("ALTER TABLE " & tabla & " ADD COLUMN idempresa INT(6) AFTER id")
        actualizarCampos("ALTER TABLE " & tabla & " ADD COLUMN nombre VARCHAR(255) AFTER idempresa")
        ' Images follow their company in the same way, under the constraint empresas_imagenes.
        actualizarCampos("ALTER TABLE " & tabla & " ADD CONSTRAINT empresas_" & tabla & " FOREIGN KEY (idempresa) REFERENCES empresas(id) On DELETE CASCADE On UPDATE CASCADE")

        passo += 1
        frmProgreso.progreso(passo)
        Threading.Thread.Sleep(tiempoEspera)
        Console.WriteLine(tabla)
        tabla = "vias"
        actualizartablas(tabla)
        actualizarCampos("ALTER TABLE " & tabla & " ADD COLUMN nombre VARCHAR(255) AFTER id")
        ' Seeding only when the SELECT returns no rows keeps a rerun from inserting the lookup
        ' rows a second time. A table holding any row at all is left as it is.
        If consultarRegistros("SELECT * FROM " & tabla & "").Rows.Count = 0 Then
            cargarTablas("vias.xml")
        End If

        passo += 1
        frmProgreso.progreso(passo)
        Threading.Thread.Sleep(tiempoEspera)
        Console.WriteLine(tabla)
        tabla = "codigopaises"
        actualizartablas(tabla)
        actualizarCampos("ALTER TABLE " & tabla & " ADD COLUMN pais VARCHAR(255) AFTER id")
        actualizarCampos("ALTER TABLE " & tabla & " ADD COLUMN iso3166_2 VARCHAR(255) AFTER pais")
        ' Both ISO columns are placed AFTER pais, so on a fresh table iso3166_3 lands between pais
        ' and iso3166_2. The XML load below fills only pais and iso3166_2, so iso3166_3 stays
        ' NULL.
        actualizarCampos("ALTER TABLE " & tabla & " ADD COLUMN iso3166_3 VARCHAR(255) AFTER pais")
        If consultarRegistros("SELECT * FROM " & tabla & "").Rows.Count = 0 Then
            cargarTablas("codigopaises.xml")
        End If

        passo += 1
        frmProgreso.progreso(passo)
        Threading.Thread.Sleep(tiempoEspera)
        Console.WriteLine(tabla)
        tabla = "codigospostales"
        actualizartablas(tabla)
        actualizarCampos("ALTER TABLE " & tabla & " ADD COLUMN codigo VARCHAR(255) AFTER id")
        actualizarCampos("ALTER TABLE " & tabla & " ADD COLUMN poblacion VARCHAR(255) AFTER codigo")
        actualizarCampos("ALTER TABLE " & tabla & " ADD COLUMN provincia VARCHAR(255) AFTER poblacion")
        If consultarRegistros("SELECT * FROM " & tabla & "").Rows.Count = 0 Then
            cargarTablas("codigospostales.xml")
        End If

        passo += 1
        frmProgreso.progreso(passo)
        Threading.Thread.Sleep(tiempoEspera)
        Console.WriteLine(tabla)
        tabla = "datos"
        actualizartablas(tabla)
        ' Same address layout as empresas, except that every text column is VARCHAR(255).
        actualizarCampos("ALTER TABLE " & tabla & " ADD COLUMN nombre VARCHAR(255) AFTER id")
        actualizarCampos("ALTER TABLE " & tabla & " ADD COLUMN apellido1 VARCHAR(255) AFTER nombre")
        actualizarCampos("ALTER TABLE " & tabla & " ADD COLUMN apellido2 VARCHAR(255) AFTER apellido1")
        actualizarCampos("ALTER TABLE " & tabla & " ADD COLUMN via VARCHAR(255) AFTER apellido2")
        actualizarCampos("ALTER TABLE " & tabla & " ADD COLUMN direccion VARCHAR(255) AFTER via")
        actualizarCampos("ALTER TABLE " & tabla & " ADD COLUMN numero VARCHAR(255) AFTER direccion")
        actualizarCampos("ALTER TABLE " & tabla & " ADD COLUMN escalera VARCHAR(255) AFTER numero")
        actualizarCampos("ALTER TABLE " & tabla & " ADD COLUMN piso VARCHAR(255) AFTER escalera")
        actualizarCampos("ALTER TABLE " & tabla & " ADD COLUMN puerta VARCHAR(255) AFTER piso")
        actualizarCampos("ALTER TABLE " & tabla & " ADD COLUMN codigopostal VARCHAR(255) AFTER puerta")
        actualizarCampos("ALTER TABLE " & tabla & " ADD COLUMN poblacion VARCHAR(255) AFTER codigopostal")
        actualizarCampos("ALTER TABLE " & tabla & " ADD COLUMN Provincia VARCHAR(255) AFTER poblacion")
        actualizarCampos("ALTER TABLE " & tabla & " ADD COLUMN Pais VARCHAR(255) AFTER Provincia")
        actualizarCampos("ALTER TABLE " & tabla & " ADD COLUMN cif VARCHAR(255) AFTER Pais")
        actualizarCampos("ALTER TABLE " & tabla & " ADD COLUMN telefono VARCHAR(255) AFTER cif")
        actualizarCampos("ALTER TABLE " & tabla & " ADD COLUMN telefono2 VARCHAR(255) AFTER telefono")
        actualizarCampos("ALTER TABLE " & tabla & " ADD COLUMN fax VARCHAR(255) AFTER telefono2")
        actualizarCampos("ALTER TABLE " & tabla & " ADD COLUMN email VARCHAR(255) AFTER fax")

        passo += 1
        frmProgreso.progreso(passo)
        Threading.Thread.Sleep(tiempoEspera)
        Console.WriteLine(tabla)
        tabla = "bancos"
        actualizartablas(tabla)
        actualizarCampos("ALTER TABLE " & tabla & " ADD COLUMN codigo VARCHAR(255) AFTER id")
        actualizarCampos("ALTER TABLE " & tabla & " ADD COLUMN banco VARCHAR(255) AFTER codigo")
        actualizarCampos("ALTER TABLE " & tabla & " ADD COLUMN bic VARCHAR(255) AFTER banco")
        ' bancos is seeded from bancos.xml under the same empty-table rule.
        If consultarRegistros("Select * FROM " & tabla & "").Rows.Count = 0 Then
            cargarTablas("bancos.xml")
        End If

        passo += 1
        frmProgreso.progreso(passo)
        Threading.Thread.Sleep(tiempoEspera)
        Console.WriteLine(tabla)
        tabla = "ivas"
        actualizartablas(tabla)
        actualizarCampos("ALTER TABLE " & tabla & " ADD COLUMN desde DATE AFTER id")
        actualizarCampos("ALTER TABLE " & tabla & " ADD COLUMN hasta DATE  AFTER desde")
        ' DECIMAL(9,2) keeps two decimal places, so a value such as 10.5 is stored as 10.50.
        actualizarCampos("ALTER TABLE " & tabla & " ADD COLUMN ivanormal DECIMAL(9,2) AFTER  hasta")
        actualizarCampos("ALTER TABLE " & tabla & " ADD COLUMN renormal DECIMAL(9,2) AFTER  ivanormal")
        actualizarCampos("ALTER TABLE " & tabla & " ADD COLUMN ivareducido DECIMAL(9,2) AFTER  renormal")
        actualizarCampos("ALTER TABLE " & tabla & " ADD COLUMN rereducido DECIMAL(9,2) AFTER  ivareducido")
        actualizarCampos("ALTER TABLE " & tabla & " ADD COLUMN ivasuperreducido DECIMAL(9,2) AFTER  rereducido")
        actualizarCampos("ALTER TABLE " & tabla & " ADD COLUMN resuperreducido DECIMAL(9,2) AFTER  ivasuperreducido")
        actualizarCampos("ALTER TABLE " & tabla & " ADD COLUMN ivaenerigia DECIMAL(9,2) AFTER resuperreducido")
        If consultarRegistros("Select * FROM " & tabla & "").Rows.Count = 0 Then
            cargarTablas("ivas.xml")
        End If
        ' The XML load does not fill ivaenerigia, so this statement sets it to 5.00 on every ivas
        ' row, including rows that were already present, each time the routine runs.
        execSql("UPDATE ivas SET ivaenerigia='5.00'", bdComunServer)


        passo += 1
        frmProgreso.progreso(passo)
        Threading.Thread.Sleep(tiempoEspera)
        Console.WriteLine(tabla)
        tabla = "retenciones"
        actualizartablas(tabla)
        actualizarCampos("ALTER TABLE " & tabla & " ADD COLUMN desde DATE AFTER id")
        actualizarCampos("ALTER TABLE " & tabla & " ADD COLUMN hasta DATE  AFTER desde")
        actualizarCampos("ALTER TABLE " & tabla & " ADD COLUMN profesionales DECIMAL(9,2) AFTER  hasta")
        actualizarCampos("ALTER TABLE " & tabla & " ADD COLUMN nuevaactividad DECIMAL(9,2) AFTER  profesionales")
        actualizarCampos("ALTER TABLE " & tabla & " ADD COLUMN arrendamientoinmuebles DECIMAL(9,2) AFTER  nuevaactividad")
        ' Retention periods are seeded from retenciones.xml only when the table is empty.
        If consultarRegistros("Select * FROM " & tabla & "").Rows.Count = 0 Then
            cargarTablas("retenciones.xml")
        End If

        passo += 1
        frmProgreso.progreso(passo)
        Threading.Thread.Sleep(tiempoEspera)
        Console.WriteLine(tabla)
        tabla = "impresoras"
        actualizartablas(tabla)
        actualizarCampos("ALTER TABLE " & tabla & " ADD COLUMN marca VARCHAR(100) AFTER id")
        actualizarCampos("ALTER TABLE " & tabla & " ADD COLUMN modelo VARCHAR(100) AFTER marca")
        actualizarCampos("ALTER TABLE " & tabla & " ADD COLUMN secuencia VARCHAR(60) AFTER modelo")
        ' Printer rows come from impresoras.xml only when the table is empty.
        If consultarRegistros("SELECT * FROM " & tabla & "").Rows.Count = 0 Then
            cargarTablas("impresoras.xml")
        End If

        passo += 1
        frmProgreso.progreso(passo)
        Threading.Thread.Sleep(tiempoEspera)
        Console.WriteLine(tabla)

        ' Runs after the fifteenth progress step and before the progress form is closed.
        actualizarWebService()
        frmProgreso.Close()
    End Sub

    Private Sub actualizarWebService()
        Dim ruta As String = My.Application.Info.DirectoryPath
    End Sub

    ''' <summary>
    ''' Creates the database with a command on the module connection rather than through execSql,
    ''' because no database has been selected on that connection yet. Any error, such as the
    ''' database already existing, is caught and only its message is printed.
    ''' </summary>
    Private Sub crearBd(nombreBd As String)
        Try
            Dim com As New MySqlCommand("CREATE DATABASE " & nombreBd & "", conexion)
            com.ExecuteNonQuery()
        Catch ex As Exception
            Console.WriteLine(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Creates a table holding only the id primary key, which the first ALTER ... AFTER id in each
    ''' block positions against. If the statement throws, for instance because the table exists, the
    ''' exception is caught and only a blank line is printed, so the table and its data stay
    ''' untouched.
    ''' </summary>
    Private Sub actualizartablas(nombreTabla As String)
        Try
            execSql("CREATE TABLE " & nombreTabla & " (id INT(6) NOT NULL AUTO_INCREMENT, PRIMARY KEY (id))", bdComunServer)
        Catch ex As Exception
            Console.WriteLine()
        End Try
    End Sub

    ''' <summary>
    ''' Runs one schema statement against bdComunServer. A thrown exception is caught and its
    ''' message printed, so a column or constraint that already exists does not stop the remaining
    ''' statements.
    ''' </summary>
    Private Sub actualizarCampos(sql As String)
        Try
            execSql(sql, bdComunServer)
        Catch ex As Exception
            Console.WriteLine(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Queries bdComunServer; the callers in this module use only Rows.Count, to decide whether to
    ''' seed a table.
    ''' </summary>
    Private Function consultarRegistros(sql As String) As DataTable
        Return consultar(sql, bdComunServer)
    End Function

    ''' <summary>
    ''' MySqlHelper.EscapeString escapes quotes and backslashes so that values can sit inside the
    ''' single-quoted literals built in cargarTablas; for example it's becomes it\'s.
    ''' </summary>
    Private Function escapar(valor As String) As String
        Return MySqlHelper.EscapeString(valor)
    End Function

    ''' <summary>
    ''' Loads an XML file and inserts one row per matching element into the table that the file name
    ''' selects. The element tag, attribute names and child positions are fixed for each file, so
    ''' the order of child elements decides which column each value lands in. Nothing here catches
    ''' exceptions, so a missing file, missing attribute or unparsable date propagates up through
    ''' actualizaBaseComunServer, which does not catch it either. A file name not listed in the
    ''' Select Case is loaded but inserts nothing.
    ''' </summary>
    Private Sub cargarTablas(fichero As String)
        ' The path joins the application directory and the file name with a backslash, so the XML
        ' files must sit in that directory.
        Dim ruta As String = My.Application.Info.DirectoryPath & "\" & fichero
        Dim docXml As New Xml.XmlDocument
        docXml.Load(ruta)
        Dim nodos As Xml.XmlNodeList
        Dim nodo As Xml.XmlNode
        Select Case fichero
            Case "vias.xml"
                nodos = docXml.GetElementsByTagName("via")
                For Each nodo In nodos
                    ' Each via element gives one row, whose nombre comes from the element's nombre
                    ' attribute.
                    execSql("INSERT INTO vias (nombre) VALUES ('" & escapar(nodo.Attributes.GetNamedItem("nombre").Value) & "')", bdComunServer)
                Next
            Case "bancos.xml"
                nodos = docXml.GetElementsByTagName("banco")
                For Each nodo In nodos
                    ' For each banco element, the codigo attribute fills codigo, the first child's
                    ' text fills banco and the second child's text fills bic.
                    execSql("INSERT INTO bancos (codigo, banco, bic) VALUES ('" & escapar(nodo.Attributes.GetNamedItem("codigo").Value) & "','" & escapar(nodo.ChildNodes(0).InnerText) & "','" & escapar(nodo.ChildNodes(1).InnerText) & "')", bdComunServer)
                Next
            Case "codigopaises.xml"
                nodos = docXml.GetElementsByTagName("codigopais")
                For Each nodo In nodos
                    ' The country name comes from the first child and the code from the iso3166-2
                    ' attribute; the hyphen in the attribute name becomes an underscore in the
                    ' column name.
                    execSql("INSERT INTO codigopaises (pais, iso3166_2) VALUES ('" & escapar(nodo.ChildNodes(0).InnerText) & "', '" & escapar(nodo.Attributes.GetNamedItem("iso3166-2").Value) & "')", bdComunServer)
                Next
            Case "codigospostales.xml"
                nodos = docXml.GetElementsByTagName("ciudad")
                For Each nodo In nodos
                    ' Children are read in reverse order: the second child fills poblacion and the
                    ' first fills provincia, while the codigopostal attribute gives codigo.
                    execSql("INSERT INTO codigospostales (codigo, poblacion, provincia) VALUES ('" & escapar(nodo.Attributes.GetNamedItem("codigopostal").Value) & "','" & escapar(nodo.ChildNodes(1).InnerText) & "','" & escapar(nodo.ChildNodes(0).InnerText) & "')", bdComunServer)
                Next

            Case "ivas.xml"
                nodos = docXml.GetElementsByTagName("iva")
                For Each nodo In nodos
                    ' The first two children are dates read by CDate, which parses them according
                    ' to the current culture, and rewritten as yyyy-MM-dd for MySQL. Children 2 to
                    ' 7 go through formatoDecimalDb and map, in order, to the six rate columns
                    ' listed.
                    execSql("INSERT INTO ivas (desde, hasta, ivanormal, renormal, ivareducido, rereducido, ivasuperreducido, resuperreducido) VALUES ('" & Format(CDate(nodo.ChildNodes(0).InnerText), "yyyy-MM-dd") & "','" & Format(CDate(nodo.ChildNodes(1).InnerText), "yyyy-MM-dd") & "','" & formatoDecimalDb(nodo.ChildNodes(2).InnerText) & "', '" & formatoDecimalDb(nodo.ChildNodes(3).InnerText) & "', '" & formatoDecimalDb(nodo.ChildNodes(4).InnerText) & "', '" & formatoDecimalDb(nodo.ChildNodes(5).InnerText) & "', '" & formatoDecimalDb(nodo.ChildNodes(6).InnerText) & "', '" & formatoDecimalDb(nodo.ChildNodes(7).InnerText) & "')", bdComunServer)
                Next
            Case "retenciones.xml"
                nodos = docXml.GetElementsByTagName("retencion")
                For Each nodo In nodos
                    ' Same date handling as for ivas, followed by three rate children in the
                    ' column order listed.
                    execSql("INSERT INTO retenciones (desde, hasta, profesionales, nuevaactividad, arrendamientoinmuebles) VALUES ('" & Format(CDate(nodo.ChildNodes(0).InnerText), "yyyy-MM-dd") & "','" & Format(CDate(nodo.ChildNodes(1).InnerText), "yyyy-MM-dd") & "','" & formatoDecimalDb(nodo.ChildNodes(2).InnerText) & "', '" & formatoDecimalDb(nodo.ChildNodes(3).InnerText) & "', '" & formatoDecimalDb(nodo.ChildNodes(4).InnerText) & "')", bdComunServer)
                Next
            Case "impresoras.xml"
                nodos = docXml.GetElementsByTagName("impresora")
                For Each nodo In nodos
                    ' The first three children fill marca, modelo and secuencia in that order,
                    ' each escaped before insertion.
                    execSql("INSERT INTO impresoras (marca, modelo, secuencia) VALUES ('" & escapar(nodo.ChildNodes(0).InnerText) & "', '" & escapar(nodo.ChildNodes(1).InnerText) & "', '" & escapar(nodo.ChildNodes(2).InnerText) & "')", bdComunServer)
                Next
        End Select
    End Sub

End Module
