' Creates or upgrades a company's MySQL database on the server so that its tables and columns
' match what the application reads and writes, then seeds default rows and copies web files.
' actualizaBaseEmpresaServer drives the work. It stores the connection and database name in the
' module fields and creates the database. For each table it then calls actualizartablas to make a
' bare id-only table, and calls actualizarCampos once for each column, constraint or fix-up
' statement, advancing frmProgreso after each group. The DDL helpers catch every exception, so any
' statement that throws, such as adding a column that already exists, is skipped and the run
' continues. Seed inserts are guarded by row-count checks instead, and the file copies go to a web
' root on this machine or on a UNC share named in the application's control table.
Imports MilaLia.modEjecuciones
Imports MySql.Data.MySqlClient

Module modBaseServerEmpresa
    ''' <summary>
    ''' Connection taken from modConexionServer at the start of actualizaBaseEmpresaServer. Only
    ''' crearBd and the ChangeDatabase call use it directly; every other statement goes through
    ''' modConexionServer.execSql or consultar together with bdEmpresa.
    ''' </summary>
    Private conexion As MySqlConnection
    ''' <summary>
    ''' Target database name shared by every helper below. It has to be set before actualizartablas,
    ''' actualizarCampos, consultarRegistros or cargarTablas run, because each of them passes it to
    ''' modConexionServer. actualizaBaseEmpresaServer sets it before doing anything else.
    ''' </summary>
    Private bdEmpresa As String
    ''' <summary>
    ''' Brings one company database up to the current schema in a fixed order: the database, then
    ''' control, then each table block with its columns and foreign keys. Parent tables are built
    ''' before the children whose constraints reference them: ing_clientes before its locales and
    ''' bank accounts, ing_facturas before its partidas and cobros, gast_proveedores before its
    ''' locales, alm_grupos before alm_productos, and lcl_salones before lcl_mesas. If a child block
    ''' were moved ahead of its parent, its ADD CONSTRAINT would fail and be skipped without notice.
    ''' </summary>
    Public Sub actualizaBaseEmpresaServer(baseEmpresa As String)
        ' conectar runs first so that conexionServidor holds a connection that crearBd can use to
        ' issue CREATE DATABASE.
        modConexionServer.conectar()
        conexion = modConexionServer.conexionServidor
        bdEmpresa = baseEmpresa
        ' The progress form stays open for the whole run and is closed after the last table block.
        frmProgreso.Show()

        ' valor goes up by 1 once per table block, 22 times in all, so the bar ends full. A new
        ' block raises this maximum by one.
        frmProgreso.pbProceso.Maximum = 22
        Dim tiempoEspera As Integer = 2
        Dim valor As Integer = 0

        'actualizamos el nombre de la base de dato (servidor)
        Dim nombreBd As String = bdEmpresa
        ' CREATE DATABASE fails when the database already exists. crearBd logs that error and
        ' carries on, so this one call serves both a brand-new company and an upgrade of an
        ' existing one.
        crearBd(nombreBd)

        ' ChangeDatabase selects the company database on conexion, so crearBd must already have
        ' created it. The later execSql and consultar calls still receive bdEmpresa explicitly.
        modConexionServer.conectar()
        conexion.ChangeDatabase(bdEmpresa)
        valor += 1
        frmProgreso.progreso(valor)
        ' tiempoEspera is 2 ms, so the pauses across all 22 steps add about 44 ms.
        Threading.Thread.Sleep(tiempoEspera)

        'Verificamo que el servidor tiene la informacion ncesaria para trabajar
        configurarServidor()


        ' Every block below follows the same pattern. actualizartablas creates the table with only
        ' id, then each actualizarCampos adds one column placed AFTER the column added just before
        ' it. The order matters on a fresh table, because an AFTER target that does not exist yet
        ' makes the statement fail. On an existing table, columns that are already present are
        ' rejected and skipped, and only the missing ones are added.
        Dim tabla As String = "control"
        actualizartablas(tabla)
        'actualizamos los campos(servidor)
        actualizarCampos("ALTER TABLE " & tabla & " ADD COLUMN version DECIMAL(9,2) AFTER id")
        ' fecha is placed after version, so version must be added first for the AFTER clause to
        ' find its target.
        actualizarCampos("ALTER TABLE " & tabla & " ADD COLUMN fecha DATE AFTER version")
        'Cargamos lso datos inciales en control
        Dim dtControl = consultarRegistros("SELECT * FROM " & tabla & "")
        ' With no rows the seed gets version 1.00. With one or more rows nothing is inserted, even
        ' if the version column was only just added and is still null.
        If dtControl.Rows.Count = 0 Then
            modConexionServer.execSql("INSERT INTO " & tabla & " (version) VALUES ('1.00')", bdEmpresa)
        End If

        ' tareas does not get its own progress step; it shares the step that ends after
        ' ing_clientes.
        tabla = "tareas"
        actualizartablas(tabla)
        'actualizamos los campos(servidor)
        actualizarCampos("ALTER TABLE " & tabla & " ADD COLUMN fecha DATE AFTER id")
        actualizarCampos("ALTER TABLE " & tabla & " ADD COLUMN descripcion VARCHAR(100) AFTER fecha")
        actualizarCampos("ALTER TABLE " & tabla & " ADD COLUMN notas TEXT AFTER descripcion")
        actualizarCampos("ALTER TABLE " & tabla & " ADD COLUMN origen VARCHAR(60) AFTER notas")
        actualizarCampos("ALTER TABLE " & tabla & " ADD COLUMN idorigen INT(11) DEFAULT 0 AFTER origen")
        ' MySQL stores BOOLEAN as TINYINT(1), so DEFAULT False becomes 0 for new rows and for
        ' existing rows when the column is added.
        actualizarCampos("ALTER TABLE " & tabla & " ADD COLUMN realizada BOOLEAN DEFAULT False  AFTER idorigen")

        ' Main customer table. Its id is the target of the foreign keys from ing_clientes_locales
        ' and ing_clientes_cuentasbancarias, so this block must stay ahead of both of them.
        tabla = "ing_clientes"
        actualizartablas(tabla)
        'actualizamos los campos(servidor)
        actualizarCampos("ALTER TABLE " & tabla & " ADD COLUMN nombrecomercial VARCHAR(55) AFTER id")
        actualizarCampos("ALTER TABLE " & tabla & " ADD COLUMN alias VARCHAR(55) AFTER nombrecomercial")
        actualizarCampos("ALTER TABLE " & tabla & " ADD COLUMN nombre VARCHAR(55) AFTER alias")
        actualizarCampos("ALTER TABLE " & tabla & " ADD COLUMN apellido1 VARCHAR(50) AFTER nombre")
        actualizarCampos("ALTER TABLE " & tabla & " ADD COLUMN apellido2 VARCHAR(50) AFTER apellido1")
        actualizarCampos("ALTER TABLE " & tabla & " ADD COLUMN nacimiento DATE AFTER apellido2")
        actualizarCampos("ALTER TABLE " & tabla & " ADD COLUMN via VARCHAR(5) AFTER nacimiento")
        actualizarCampos("ALTER TABLE " & tabla & " ADD COLUMN direccion VARCHAR(55) AFTER via")
        actualizarCampos("ALTER TABLE " & tabla & " ADD COLUMN numero VARCHAR(25) AFTER direccion")
        actualizarCampos("ALTER TABLE " & tabla & " ADD COLUMN escalera VARCHAR(25) AFTER numero")
        actualizarCampos("ALTER TABLE " & tabla & " ADD COLUMN piso VARCHAR(25) AFTER escalera")
        actualizarCampos("ALTER TABLE " & tabla & " ADD COLUMN puerta VARCHAR(25) AFTER piso")
        actualizarCampos("ALTER TABLE " & tabla & " ADD COLUMN codigopostal VARCHAR(5) AFTER puerta")
        actualizarCampos("ALTER TABLE " & tabla & " ADD COLUMN poblacion VARCHAR(55) AFTER codigopostal")
        actualizarCampos("ALTER TABLE " & tabla & " ADD COLUMN provincia VARCHAR(55) AFTER poblacion")
        actualizarCampos("ALTER TABLE " & tabla & " ADD COLUMN pais VARCHAR(55) AFTER provincia")
        actualizarCampos("ALTER TABLE " & tabla & " ADD COLUMN cif VARCHAR(25) AFTER pais")
        actualizarCampos("ALTER TABLE " & tabla & " ADD COLUMN telefono VARCHAR(25) AFTER cif")
        actualizarCampos("ALTER TABLE " & tabla & " ADD COLUMN telefono2 VARCHAR(25) AFTER telefono")
        actualizarCampos("ALTER TABLE " & tabla & " ADD COLUMN fax VARCHAR(25) AFTER telefono2")
        actualizarCampos("ALTER TABLE " & tabla & " ADD COLUMN email VARCHAR(55) AFTER fax")
        ' recargo and imprimircuentaempresa exist only on the customer side; the matching
        ' gast_proveedores block has neither column.
        actualizarCampos("ALTER TABLE " & tabla & " ADD COLUMN recargo BOOLEAN DEFAULT false AFTER email")
        actualizarCampos("ALTER TABLE " & tabla & " ADD COLUMN formapago VARCHAR(25) AFTER recargo")
        actualizarCampos("ALTER TABLE " & tabla & " ADD COLUMN numpagos INT(11) AFTER formapago")
        actualizarCampos("ALTER TABLE " & tabla & " ADD COLUMN pago1 VARCHAR(3) AFTER numpagos")
        actualizarCampos("ALTER TABLE " & tabla & " ADD COLUMN pago2 VARCHAR(3) AFTER pago1")
        actualizarCampos("ALTER TABLE " & tabla & " ADD COLUMN pago3 VARCHAR(3) AFTER pago2")
        actualizarCampos("ALTER TABLE " & tabla & " ADD COLUMN pago4 VARCHAR(3) AFTER pago3")
        actualizarCampos("ALTER TABLE " & tabla & " ADD COLUMN iban VARCHAR(25) AFTER pago4")
        actualizarCampos("ALTER TABLE " & tabla & " ADD COLUMN imprimircuentaempresa BOOLEAN DEFAULT false AFTER iban")
        actualizarCampos("ALTER TABLE " & tabla & " ADD COLUMN comentarios TEXT AFTER imprimircuentaempresa")
        actualizarCampos("ALTER TABLE " & tabla & " ADD COLUMN idusuario INT(11) DEFAULT 0 AFTER comentarios")
        actualizarCampos("ALTER TABLE " & tabla & " ADD COLUMN papelera BOOLEAN DEFAULT False AFTER idusuario")
        ' The trailing idusuario, papelera and modificacion trio recurs on most tables in this
        ' routine. When a column with a DEFAULT is added to a table that already has rows, MySQL
        ' fills those rows with the default, so old records get papelera 0 and the fixed
        ' modificacion timestamp instead of null.
        actualizarCampos("ALTER TABLE " & tabla & " ADD COLUMN modificacion DATETIME DEFAULT '2020-01-01 00:00:01' AFTER papelera")

        ' This step covers control, tareas and ing_clientes together, because the bar advances
        ' once per group, not once per table.
        valor += 1
        frmProgreso.progreso(valor)
        Threading.Thread.Sleep(tiempoEspera)

        ' Child table of ing_clientes holding extra addresses; idcliente links each row to its
        ' customer.
        tabla = "ing_clientes_locales"
        actualizartablas(tabla)
        'actualizamos los campos(servidor)
        actualizarCampos("ALTER TABLE " & tabla & " ADD COLUMN idcliente INT(11) AFTER id")
        actualizarCampos("ALTER TABLE " & tabla & " ADD COLUMN via VARCHAR(255) AFTER idcliente")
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
        actualizarCampos("ALTER TABLE " & tabla & " ADD COLUMN idusuario INT(11)  DEFAULT 0 AFTER nombrecomercial")
        actualizarCampos("ALTER TABLE " & tabla & " ADD COLUMN papelera BOOLEAN DEFAULT False AFTER idusuario")
        actualizarCampos("ALTER TABLE " & tabla & " ADD COLUMN modificacion DATETIME DEFAULT '2020-01-01 00:00:01' AFTER papelera")

        ' The constraint name is the prefix plus the table name, here
        ' ing_clientes_ing_clientes_locales. MySQL requires foreign key names to be unique within
        ' a database, so once this constraint exists the statement fails on later runs and is
        ' skipped. If idcliente already holds values with no matching ing_clientes row, the
        ' constraint is refused and the table stays without it.
        actualizarCampos("ALTER TABLE " & tabla & " ADD CONSTRAINT ing_clientes_" & tabla & " FOREIGN KEY (idcliente) REFERENCES ing_clientes(id) On DELETE CASCADE On UPDATE CASCADE")
        valor += 1
        frmProgreso.progreso(valor)
        Threading.Thread.Sleep(tiempoEspera)
        ' Seeds a generic CLIENTES customer together with its local. The check is on
        ' nombre='CLIENTES', so the pair is inserted only when no customer with that name exists,
        ' whatever the state of ing_clientes_locales.
        Dim dtAux2 = consultarRegistros("SELECT * FROM ing_clientes WHERE nombre='CLIENTES'")
        If dtAux2.Rows.Count = 0 Then
            ' The cif value is the literal 0T. nombrecomercial and nombre both get CLIENTES so
            ' that the check above finds the row on the next run.
            modConexionServer.execSql("INSERT INTO ing_clientes (nombrecomercial, nombre, cif) VALUES ('CLIENTES', 'CLIENTES', '0T')", bdEmpresa)
            ' The new customer's id is read back as Max(id) right after the insert, which relies
            ' on no other row being added to ing_clientes in between. Using it as idcliente
            ' satisfies the foreign key on ing_clientes_locales.
            Dim idhuecocliente As Integer = consultarRegistros("SELECT Max(id) AS MaxDeid FROM ing_clientes").Rows(0).Item("MaxDeid")
            modConexionServer.execSql("INSERT INTO ing_clientes_locales (idcliente, nombrecomercial) VALUES (" & idhuecocliente & ", 'CLIENTES')", bdEmpresa)
        End If

        ' Bank accounts per customer; pordefecto marks the account to use by default. The block
        ' ends with a foreign key to ing_clientes that deletes a customer's accounts along with
        ' the customer.
        tabla = "ing_clientes_cuentasbancarias"
        actualizartablas(tabla)
        'actualizamos los campos(servidor)
        actualizarCampos("ALTER TABLE " & tabla & " ADD COLUMN idcliente INT(6) AFTER id")
        actualizarCampos("ALTER TABLE " & tabla & " ADD COLUMN cuentabanco VARCHAR(255) AFTER idcliente")
        actualizarCampos("ALTER TABLE " & tabla & " ADD COLUMN pordefecto Boolean AFTER cuentabanco")
        actualizarCampos("ALTER TABLE " & tabla & " ADD COLUMN idusuario INT(11)  Default 0 AFTER pordefecto")
        actualizarCampos("ALTER TABLE " & tabla & " ADD COLUMN papelera BOOLEAN DEFAULT False AFTER idusuario")
        actualizarCampos("ALTER TABLE " & tabla & " ADD COLUMN modificacion DATETIME Default '2020-01-01 00:00:01' AFTER papelera")
        ' Constraint named ing_clientes_ing_clientes_cuentasbancarias, distinct from the locales
        ' one, so both can coexist in the same database.
        actualizarCampos("ALTER TABLE " & tabla & " ADD CONSTRAINT ing_clientes_" & tabla & " FOREIGN KEY (idcliente) REFERENCES ing_clientes(id) On DELETE CASCADE On UPDATE CASCADE")

        valor += 1
        frmProgreso.progreso(valor)
        Threading.Thread.Sleep(tiempoEspera)

        ' Sales invoice header. Several numeric columns carry quoted defaults such as '0'; MySQL
        ' converts these to the column type, so they act like DEFAULT 0.
        tabla = "ing_facturas"
        actualizartablas(tabla)
        'actualizamos los campos(servidor)
        actualizarCampos("ALTER TABLE " & tabla & " ADD COLUMN iddespacho INT(11) DEFAULT '0' AFTER id")
        actualizarCampos("ALTER TABLE " & tabla & " ADD COLUMN idpersonal INT(11) DEFAULT '0' AFTER iddespacho")
        actualizarCampos("ALTER TABLE " & tabla & " ADD COLUMN idmesa INT(11) DEFAULT '0' AFTER idpersonal")
        actualizarCampos("ALTER TABLE " & tabla & " ADD COLUMN idpedido INT(11) DEFAULT '0' AFTER idmesa")
        actualizarCampos("ALTER TABLE " & tabla & " ADD COLUMN fecha DATE AFTER idpedido")
        actualizarCampos("ALTER TABLE " & tabla & " ADD COLUMN hora VARCHAR(5) AFTER fecha")
        actualizarCampos("ALTER TABLE " & tabla & " ADD COLUMN numero INT(11) DEFAULT '0'  AFTER hora")
        actualizarCampos("ALTER TABLE " & tabla & " ADD COLUMN serie VARCHAR(10) DEFAULT ''  AFTER numero")
        actualizarCampos("ALTER TABLE " & tabla & " ADD COLUMN idcliente INT(11) DEFAULT '0'  AFTER serie")
        actualizarCampos("ALTER TABLE " & tabla & " ADD COLUMN importe DECIMAL(9,2)  DEFAULT '0' AFTER idcliente")
        actualizarCampos("ALTER TABLE " & tabla & " ADD COLUMN estado VARCHAR(25)  DEFAULT '' AFTER importe")
        actualizarCampos("ALTER TABLE " & tabla & " ADD COLUMN imprimir BOOLEAN DEFAULT False AFTER estado")
        actualizarCampos("ALTER TABLE " & tabla & " ADD COLUMN sincronizadoDespacho BOOLEAN DEFAULT False AFTER imprimir")
        actualizarCampos("ALTER TABLE " & tabla & " ADD COLUMN huellaVerifactu VARCHAR(100) AFTER sincronizadoDespacho")
        actualizarCampos("ALTER TABLE " & tabla & " ADD COLUMN estadoVerifactu VARCHAR(100) AFTER huellaVerifactu")
        actualizarCampos("ALTER TABLE " & tabla & " ADD COLUMN errorVerifactu VARCHAR(100) AFTER estadoVerifactu")
        actualizarCampos("ALTER TABLE " & tabla & " ADD COLUMN fechaHoraGenRegistro DATETIME DEFAULT '2020-01-01 00:00:01' AFTER errorVerifactu")
        actualizarCampos("ALTER TABLE " & tabla & " ADD COLUMN papelera BOOLEAN DEFAULT False AFTER fechaHoraGenRegistro")
        actualizarCampos("ALTER TABLE " & tabla & " ADD COLUMN modificacion DATETIME DEFAULT '2020-01-01 00:00:01' AFTER papelera")

        valor += 1
        frmProgreso.progreso(valor)
        Threading.Thread.Sleep(tiempoEspera)

        ' Invoice lines. cantidad, impresos and cobrados are separate quantities on each line, and
        ' impresion_en_proceso is a flag stored beside them.
        tabla = "ing_facturaspartidas"
        actualizartablas(tabla)
        'actualizamos los campos(servidor)
        actualizarCampos("ALTER TABLE " & tabla & " ADD COLUMN idfactura INT(11) AFTER id")
        actualizarCampos("ALTER TABLE " & tabla & " ADD COLUMN idProducto INT(11) AFTER idfactura")
        actualizarCampos("ALTER TABLE " & tabla & " ADD COLUMN cantidad DECIMAL(9,2) DEFAULT '0' AFTER idProducto")
        actualizarCampos("ALTER TABLE " & tabla & " ADD COLUMN impresos DECIMAL(9,2) DEFAULT '0' AFTER cantidad")
        actualizarCampos("ALTER TABLE " & tabla & " ADD COLUMN impresion_en_proceso BOOLEAN DEFAULT False AFTER impresos")
        actualizarCampos("ALTER TABLE " & tabla & " ADD COLUMN cobrados DECIMAL(9,2) DEFAULT '0' AFTER impresion_en_proceso")
        actualizarCampos("ALTER TABLE " & tabla & " ADD COLUMN precio DECIMAL(9,2) DEFAULT '0' AFTER cobrados")
        actualizarCampos("ALTER TABLE " & tabla & " ADD COLUMN total DECIMAL(9,2) DEFAULT '0' AFTER precio")
        actualizarCampos("ALTER TABLE " & tabla & " ADD COLUMN iva DECIMAL(9,2)  DEFAULT '0' AFTER total")
        actualizarCampos("ALTER TABLE " & tabla & " ADD COLUMN comentarios TEXT DEFAULT '' AFTER iva")
        actualizarCampos("ALTER TABLE " & tabla & " ADD COLUMN tiempo INT(11) DEFAULT 0 AFTER comentarios")
        ' Deleting or renumbering an ing_facturas row cascades to its lines through this
        ' constraint; the name prefix ing_facturas_ keeps it apart from the cobros constraint
        ' below.
        actualizarCampos("ALTER TABLE " & tabla & " ADD CONSTRAINT ing_facturas_" & tabla & " FOREIGN KEY (idfactura) REFERENCES ing_facturas(id) On DELETE CASCADE On UPDATE CASCADE")
        ' Runs on every call, not only at creation. It sets impresos equal to cantidad on every
        ' line where they differ. For example, a line with cantidad 3 and impresos 1 ends with
        ' impresos 3, and lines where the two are already equal are not touched. Any error from
        ' the statement is swallowed like the DDL around it.
        actualizarCampos("UPDATE " & tabla & " SET impresos=cantidad WHERE cantidad<>impresos")

        valor += 1
        frmProgreso.progreso(valor)
        Threading.Thread.Sleep(tiempoEspera)

        ' Payments received per invoice, linked by idfactura with a cascading foreign key to
        ' ing_facturas.
        tabla = "ing_facturascobros"
        actualizartablas(tabla)
        'actualizamos los campos(servidor)
        actualizarCampos("ALTER TABLE " & tabla & " ADD COLUMN idfactura INT(11) AFTER id")
        actualizarCampos("ALTER TABLE " & tabla & " ADD COLUMN fecha DATE AFTER idfactura")
        actualizarCampos("ALTER TABLE " & tabla & " ADD COLUMN fuente VARCHAR(255) AFTER fecha")
        actualizarCampos("ALTER TABLE " & tabla & " ADD COLUMN cobrado DECIMAL(9,2)  DEFAULT '0' AFTER fuente")
        actualizarCampos("ALTER TABLE " & tabla & " ADD COLUMN formaCobro VARCHAR(25) AFTER cobrado")
        actualizarCampos("ALTER TABLE " & tabla & " ADD CONSTRAINT ing_facturas_" & tabla & " FOREIGN KEY (idfactura) REFERENCES ing_facturas(id) On DELETE CASCADE On UPDATE CASCADE")

        valor += 1
        frmProgreso.progreso(valor)
        Threading.Thread.Sleep(tiempoEspera)

        ' Standalone table with no foreign key and no seed rows.
        tabla = "ing_remesas"
        actualizartablas(tabla)
        'actualizamos los campos(servidor)
        actualizarCampos("ALTER TABLE " & tabla & " ADD COLUMN fecha DATE AFTER id")
        actualizarCampos("ALTER TABLE " & tabla & " ADD COLUMN sufijo VARCHAR(50) AFTER fecha")
        actualizarCampos("ALTER TABLE " & tabla & " ADD COLUMN cuenta VARCHAR(50) AFTER sufijo")
        actualizarCampos("ALTER TABLE " & tabla & " ADD COLUMN recibos INT(6) AFTER cuenta")
        actualizarCampos("ALTER TABLE " & tabla & " ADD COLUMN total DECIMAL(9,2)  DEFAULT '0'  AFTER recibos")
        actualizarCampos("ALTER TABLE " & tabla & " ADD COLUMN situacion VARCHAR(50) AFTER total")
        actualizarCampos("ALTER TABLE " & tabla & " ADD COLUMN idusuario INT(11)  DEFAULT 0 AFTER situacion")
        actualizarCampos("ALTER TABLE " & tabla & " ADD COLUMN modificacion DATETIME DEFAULT '2020-01-01 00:00:01' AFTER idusuario")

        ' Step for ing_remesas. The ing_pedidos block that follows has no step of its own.
        valor += 1
        frmProgreso.progreso(valor)
        Threading.Thread.Sleep(tiempoEspera)
        ' Orders table; its idpersonal column carries no foreign key.
        tabla = "ing_pedidos"
        actualizartablas(tabla)
        'actualizamos los campos(servidor)
        actualizarCampos("ALTER TABLE " & tabla & " ADD COLUMN idpersonal INT(11) DEFAULT '0' AFTER id")
        actualizarCampos("ALTER TABLE " & tabla & " ADD COLUMN fecha DATE AFTER idpersonal")
        actualizarCampos("ALTER TABLE " & tabla & " ADD COLUMN hora VARCHAR(5) AFTER fecha")
        actualizarCampos("ALTER TABLE " & tabla & " ADD COLUMN nombre VARCHAR(100) DEFAULT '' AFTER hora")
        actualizarCampos("ALTER TABLE " & tabla & " ADD COLUMN telefono VARCHAR(15) DEFAULT '' AFTER nombre")
        actualizarCampos("ALTER TABLE " & tabla & " ADD COLUMN email VARCHAR(15) DEFAULT '' AFTER telefono")
        actualizarCampos("ALTER TABLE " & tabla & " ADD COLUMN comentarios VARCHAR(200) DEFAULT '' AFTER email")
        actualizarCampos("ALTER TABLE " & tabla & " ADD COLUMN papelera BOOLEAN DEFAULT False AFTER comentarios")
        actualizarCampos("ALTER TABLE " & tabla & " ADD COLUMN modificacion DATETIME DEFAULT '2020-01-01 00:00:01' AFTER papelera")
        ' Unlike ADD, MODIFY also applies to a column that already exists. This is how an older
        ' comentarios column gets the VARCHAR(200) type, the empty default and the position after
        ' email. It runs on every call, and redoing an identical definition leaves the column as
        ' it was.
        actualizarCampos("ALTER TABLE " & tabla & " MODIFY COLUMN comentarios VARCHAR(200) DEFAULT '' AFTER email")

        ' Supplier table that mirrors ing_clientes column for column. It has no recargo or
        ' imprimircuentaempresa, and iban is 255 wide instead of 25. gast_proveedores_locales
        ' references its id.
        tabla = "gast_proveedores"
        actualizartablas(tabla)
        'actualizamos los campos(servidor)
        actualizarCampos("ALTER TABLE " & tabla & " ADD COLUMN nombrecomercial VARCHAR(55) AFTER id")
        actualizarCampos("ALTER TABLE " & tabla & " ADD COLUMN alias VARCHAR(55) AFTER nombrecomercial")
        actualizarCampos("ALTER TABLE " & tabla & " ADD COLUMN nombre VARCHAR(55) AFTER alias")
        actualizarCampos("ALTER TABLE " & tabla & " ADD COLUMN apellido1 VARCHAR(50) AFTER nombre")
        actualizarCampos("ALTER TABLE " & tabla & " ADD COLUMN apellido2 VARCHAR(50) AFTER apellido1")
        actualizarCampos("ALTER TABLE " & tabla & " ADD COLUMN nacimiento DATE AFTER apellido2")
        actualizarCampos("ALTER TABLE " & tabla & " ADD COLUMN via VARCHAR(5) AFTER nacimiento")
        actualizarCampos("ALTER TABLE " & tabla & " ADD COLUMN direccion VARCHAR(55) AFTER via")
        actualizarCampos("ALTER TABLE " & tabla & " ADD COLUMN numero VARCHAR(25) AFTER direccion")
        actualizarCampos("ALTER TABLE " & tabla & " ADD COLUMN escalera VARCHAR(25) AFTER numero")
        actualizarCampos("ALTER TABLE " & tabla & " ADD COLUMN piso VARCHAR(25) AFTER escalera")
        actualizarCampos("ALTER TABLE " & tabla & " ADD COLUMN puerta VARCHAR(25) AFTER piso")
        actualizarCampos("ALTER TABLE " & tabla & " ADD COLUMN codigopostal VARCHAR(5) AFTER puerta")
        actualizarCampos("ALTER TABLE " & tabla & " ADD COLUMN poblacion VARCHAR(55) AFTER codigopostal")
        actualizarCampos("ALTER TABLE " & tabla & " ADD COLUMN provincia VARCHAR(55) AFTER poblacion")
        actualizarCampos("ALTER TABLE " & tabla & " ADD COLUMN pais VARCHAR(55) AFTER provincia")
        actualizarCampos("ALTER TABLE " & tabla & " ADD COLUMN cif VARCHAR(25) AFTER pais")
        actualizarCampos("ALTER TABLE " & tabla & " ADD COLUMN telefono VARCHAR(25) AFTER cif")
        actualizarCampos("ALTER TABLE " & tabla & " ADD COLUMN telefono2 VARCHAR(25) AFTER telefono")
        actualizarCampos("ALTER TABLE " & tabla & " ADD COLUMN fax VARCHAR(25) AFTER telefono2")
        actualizarCampos("ALTER TABLE " & tabla & " ADD COLUMN email VARCHAR(55) AFTER fax")
        actualizarCampos("ALTER TABLE " & tabla & " ADD COLUMN formapago VARCHAR(25) AFTER email")
        actualizarCampos("ALTER TABLE " & tabla & " ADD COLUMN numpagos INT(11) AFTER formapago")
        actualizarCampos("ALTER TABLE " & tabla & " ADD COLUMN pago1 VARCHAR(3) AFTER numpagos")
        actualizarCampos("ALTER TABLE " & tabla & " ADD COLUMN pago2 VARCHAR(3) AFTER pago1")
        actualizarCampos("ALTER TABLE " & tabla & " ADD COLUMN pago3 VARCHAR(3) AFTER pago2")
        actualizarCampos("ALTER TABLE " & tabla & " ADD COLUMN pago4 VARCHAR(3) AFTER pago3")
        actualizarCampos("ALTER TABLE " & tabla & " ADD COLUMN iban VARCHAR(255) AFTER pago4")
        actualizarCampos("ALTER TABLE " & tabla & " ADD COLUMN comentarios TEXT AFTER iban")
        actualizarCampos("ALTER TABLE " & tabla & " ADD COLUMN idusuario INT(11)  DEFAULT 0 AFTER comentarios")
        actualizarCampos("ALTER TABLE " & tabla & " ADD COLUMN papelera BOOLEAN DEFAULT False AFTER idusuario")
        actualizarCampos("ALTER TABLE " & tabla & " ADD COLUMN modificacion DATETIME DEFAULT '2020-01-01 00:00:01' AFTER papelera")


        ' This single step covers both ing_pedidos and gast_proveedores, because no increment sits
        ' between them.
        valor += 1
        frmProgreso.progreso(valor)
        Threading.Thread.Sleep(tiempoEspera)

        ' Supplier addresses; same layout as ing_clientes_locales, with idproveedor in place of
        ' idcliente.
        tabla = "gast_proveedores_locales"
        actualizartablas(tabla)
        'actualizamos los campos(servidor)
        actualizarCampos("ALTER TABLE " & tabla & " ADD COLUMN idproveedor INT(11) AFTER id")
        actualizarCampos("ALTER TABLE " & tabla & " ADD COLUMN via VARCHAR(255) AFTER idproveedor")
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
        actualizarCampos("ALTER TABLE " & tabla & " ADD COLUMN idusuario INT(11)  DEFAULT 0 AFTER nombrecomercial")
        actualizarCampos("ALTER TABLE " & tabla & " ADD COLUMN papelera BOOLEAN DEFAULT False AFTER idusuario")
        actualizarCampos("ALTER TABLE " & tabla & " ADD COLUMN modificacion DATETIME DEFAULT '2020-01-01 00:00:01' AFTER papelera")
        ' Named gast_proveedores_gast_proveedores_locales; cascading delete removes a supplier's
        ' locales along with it.
        actualizarCampos("ALTER TABLE " & tabla & " ADD CONSTRAINT gast_proveedores_" & tabla & " FOREIGN KEY (idproveedor) REFERENCES gast_proveedores(id) On DELETE CASCADE On UPDATE CASCADE")

        valor += 1
        frmProgreso.progreso(valor)
        Threading.Thread.Sleep(tiempoEspera)

        ' Seeds a generic PROVEEDORES supplier and its local, keyed on nombre='PROVEEDORES', so it
        ' happens once per database. It follows the same Max(id) read-back as the CLIENTES seed,
        ' but sets no cif.
        Dim dtAux = consultarRegistros("SELECT * FROM gast_proveedores WHERE nombre='PROVEEDORES'")
        If dtAux.Rows.Count = 0 Then
            modConexionServer.execSql("INSERT INTO gast_proveedores (nombrecomercial, nombre) VALUES ('PROVEEDORES', 'PROVEEDORES')", bdEmpresa)
            Dim idhuecoProveedor As Integer = consultarRegistros("SELECT Max(id) AS MaxDeid FROM gast_proveedores").Rows(0).Item("MaxDeid")
            modConexionServer.execSql("INSERT INTO gast_proveedores_locales (idproveedor, nombrecomercial) VALUES (" & idhuecoProveedor & ", 'PROVEEDORES')", bdEmpresa)
        End If


        ' Purchase invoice header. idproveedor and idproveedorlocal get no foreign key here, so
        ' deleting a supplier leaves its invoices in place.
        tabla = "gast_facturas"
        actualizartablas(tabla)
        'actualizamos los campos(servidor)
        actualizarCampos("ALTER TABLE " & tabla & " ADD COLUMN fecha DATE AFTER id")
        actualizarCampos("ALTER TABLE " & tabla & " ADD COLUMN numero VARCHAR(255) AFTER fecha")
        actualizarCampos("ALTER TABLE " & tabla & " ADD COLUMN idproveedor INT(11) AFTER numero")
        actualizarCampos("ALTER TABLE " & tabla & " ADD COLUMN idproveedorlocal INT(11) AFTER idproveedor")
        actualizarCampos("ALTER TABLE " & tabla & " ADD COLUMN recargo BOOLEAN DEFAULT False  AFTER idproveedorlocal")
        actualizarCampos("ALTER TABLE " & tabla & " ADD COLUMN bases DECIMAL(9,2)  DEFAULT '0' AFTER recargo")
        actualizarCampos("ALTER TABLE " & tabla & " ADD COLUMN ivas DECIMAL(9,2)  DEFAULT '0' AFTER bases")
        actualizarCampos("ALTER TABLE " & tabla & " ADD COLUMN recargos DECIMAL(9,2)  DEFAULT '0' AFTER ivas")
        actualizarCampos("ALTER TABLE " & tabla & " ADD COLUMN totales DECIMAL(9,2)  DEFAULT '0' AFTER recargos")
        actualizarCampos("ALTER TABLE " & tabla & " ADD COLUMN formapago VARCHAR(255) AFTER totales")
        actualizarCampos("ALTER TABLE " & tabla & " ADD COLUMN numpagos INT(11) AFTER formapago")
        actualizarCampos("ALTER TABLE " & tabla & " ADD COLUMN pago1 VARCHAR(255) AFTER numpagos")
        actualizarCampos("ALTER TABLE " & tabla & " ADD COLUMN pago2 VARCHAR(255) AFTER pago1")
        actualizarCampos("ALTER TABLE " & tabla & " ADD COLUMN pago3 VARCHAR(255) AFTER pago2")
        actualizarCampos("ALTER TABLE " & tabla & " ADD COLUMN pago4 VARCHAR(255) AFTER pago3")
        actualizarCampos("ALTER TABLE " & tabla & " ADD COLUMN iban VARCHAR(255) AFTER pago4")
        actualizarCampos("ALTER TABLE " & tabla & " ADD COLUMN observaciones VARCHAR(255) AFTER iban")
        actualizarCampos("ALTER TABLE " & tabla & " ADD COLUMN idusuario INT(11)  DEFAULT 0 AFTER observaciones")
        actualizarCampos("ALTER TABLE " & tabla & " ADD COLUMN papelera BOOLEAN DEFAULT False AFTER idusuario")
        actualizarCampos("ALTER TABLE " & tabla & " ADD COLUMN modificacion DATETIME DEFAULT '2020-01-01 00:00:01' AFTER papelera")

        valor += 1
        frmProgreso.progreso(valor)
        Threading.Thread.Sleep(tiempoEspera)

        ' Purchase invoice lines. Only idfactura is constrained, to gast_facturas; idproducto has
        ' no constraint.
        tabla = "gast_facturaspartidas"
        actualizartablas(tabla)
        'actualizamos los campos(servidor)
        actualizarCampos("ALTER TABLE " & tabla & " ADD COLUMN idfactura INT(11) AFTER id")
        actualizarCampos("ALTER TABLE " & tabla & " ADD COLUMN idproducto INT(11) AFTER idfactura")
        actualizarCampos("ALTER TABLE " & tabla & " ADD COLUMN envasado VARCHAR(9) AFTER idproducto")
        actualizarCampos("ALTER TABLE " & tabla & " ADD COLUMN caducidad VARCHAR(9) AFTER envasado")
        actualizarCampos("ALTER TABLE " & tabla & " ADD COLUMN lote VARCHAR(100) AFTER caducidad")
        actualizarCampos("ALTER TABLE " & tabla & " ADD COLUMN peso DECIMAL(9,2)  DEFAULT '0' AFTER lote")
        actualizarCampos("ALTER TABLE " & tabla & " ADD COLUMN cantidad DECIMAL(9,2)  DEFAULT '0' AFTER peso")
        actualizarCampos("ALTER TABLE " & tabla & " ADD COLUMN precio DECIMAL(9,2)  DEFAULT '0' AFTER cantidad")
        actualizarCampos("ALTER TABLE " & tabla & " ADD COLUMN dto DECIMAL(9,2)  DEFAULT '0' AFTER precio")
        actualizarCampos("ALTER TABLE " & tabla & " ADD COLUMN iva DECIMAL(9,2)  DEFAULT '0' AFTER dto")
        actualizarCampos("ALTER TABLE " & tabla & " ADD CONSTRAINT gast_facturas_" & tabla & " FOREIGN KEY (idfactura) REFERENCES gast_facturas(id) On DELETE CASCADE On UPDATE CASCADE")

        valor += 1
        frmProgreso.progreso(valor)
        Threading.Thread.Sleep(tiempoEspera)

        ' Categories that group products by course, with a display color and a sort order.
        tabla = "alm_tiempos"
        actualizartablas(tabla)
        'actualizamos los campos(servidor)
        actualizarCampos("ALTER TABLE " & tabla & " ADD COLUMN concepto TEXT AFTER id")
        actualizarCampos("ALTER TABLE " & tabla & " ADD COLUMN color VARCHAR(50) DEFAULT '-2039584' AFTER concepto")
        actualizarCampos("ALTER TABLE " & tabla & " ADD COLUMN orden INT(11)  DEFAULT 0  AFTER color")
        actualizarCampos("ALTER TABLE " & tabla & " ADD COLUMN papelera BOOLEAN DEFAULT False AFTER orden")
        actualizarCampos("ALTER TABLE " & tabla & " ADD COLUMN modificacion DATETIME DEFAULT '2020-01-01 00:00:01' AFTER papelera")

        ' dtAux is reused from the supplier seed check. Only an empty table receives the five
        ' default rows, numbered by orden from 1 to 5, so reruns never duplicate them.
        dtAux = consultarRegistros("SELECT * FROM " & tabla & "")
        If dtAux.Rows.Count = 0 Then
            modConexionServer.execSql("INSERT INTO " & tabla & " (concepto, color, orden) VALUES ('BEBIDA', '-3473409', 1)", bdEmpresa)
            modConexionServer.execSql("INSERT INTO " & tabla & " (concepto, color, orden) VALUES ('PRIMER PLATO', '-60', 2)", bdEmpresa)
            modConexionServer.execSql("INSERT INTO " & tabla & " (concepto, color, orden) VALUES ('SEGUNDO PLATO', '-12545', 3)", bdEmpresa)
            modConexionServer.execSql("INSERT INTO " & tabla & " (concepto, color, orden) VALUES ('POSTRE', '-5832750', 4)", bdEmpresa)
            modConexionServer.execSql("INSERT INTO " & tabla & " (concepto, color, orden) VALUES ('CAFE O INFUSION', '-8257', 5)", bdEmpresa)
        End If

        valor += 1
        frmProgreso.progreso(valor)
        Threading.Thread.Sleep(tiempoEspera)


        ' Product groups. idTiempo has no foreign key to alm_tiempos; impresora and color are
        ' stored per group.
        tabla = "alm_grupos"
        actualizartablas(tabla)
        'actualizamos los campos(servidor)
        actualizarCampos("ALTER TABLE " & tabla & " ADD COLUMN concepto TEXT AFTER id")
        actualizarCampos("ALTER TABLE " & tabla & " ADD COLUMN idTiempo INT(11)  DEFAULT 0 AFTER concepto")
        actualizarCampos("ALTER TABLE " & tabla & " ADD COLUMN impresora VARCHAR(150)  AFTER idTiempo")
        actualizarCampos("ALTER TABLE " & tabla & " ADD COLUMN color VARCHAR(50) DEFAULT '-2039584' AFTER impresora")
        actualizarCampos("ALTER TABLE " & tabla & " ADD COLUMN orden INT(11)  DEFAULT 0  AFTER color")
        actualizarCampos("ALTER TABLE " & tabla & " ADD COLUMN visible BOOLEAN DEFAULT False AFTER orden")
        actualizarCampos("ALTER TABLE " & tabla & " ADD COLUMN idusuario INT(11)  DEFAULT 0 AFTER visible")
        actualizarCampos("ALTER TABLE " & tabla & " ADD COLUMN papelera BOOLEAN DEFAULT False AFTER idusuario")
        actualizarCampos("ALTER TABLE " & tabla & " ADD COLUMN modificacion DATETIME DEFAULT '2020-01-01 00:00:01' AFTER papelera")

        valor += 1
        frmProgreso.progreso(valor)
        Threading.Thread.Sleep(tiempoEspera)

        ' Link table that pairs a group with another group; both columns reference alm_grupos.
        tabla = "alm_grupos_combinaciones"
        actualizartablas(tabla)
        'actualizamos los campos(servidor)
        actualizarCampos("ALTER TABLE " & tabla & " ADD COLUMN idGrupo INT(11) DEFAULT 0 AFTER id")
        ' AFTER id places idCombinacion directly after id, so on a fresh table the final column
        ' order is id, idCombinacion, idGrupo.
        actualizarCampos("ALTER TABLE " & tabla & " ADD COLUMN idCombinacion INT(11) DEFAULT 0 AFTER id")
        actualizarCampos("ALTER TABLE " & tabla & " ADD CONSTRAINT alm_grupos_" & tabla & " FOREIGN KEY (idGrupo) REFERENCES alm_grupos(id) On DELETE CASCADE On UPDATE CASCADE")
        ' The second constraint uses the prefix alm_grupos2_ so that its name differs from the
        ' idGrupo constraint; two foreign keys with the same name could not both exist.
        actualizarCampos("ALTER TABLE " & tabla & " ADD CONSTRAINT alm_grupos2_" & tabla & " FOREIGN KEY (idCombinacion) REFERENCES alm_grupos(id) On DELETE CASCADE On UPDATE CASCADE")

        valor += 1
        frmProgreso.progreso(valor)
        Threading.Thread.Sleep(tiempoEspera)

        ' Ingredients catalogue, referenced by alm_productos_ingredientes through idingrediente
        ' without a foreign key.
        tabla = "alm_ingredientes"
        actualizartablas(tabla)
        'actualizamos los campos(servidor)
        actualizarCampos("ALTER TABLE " & tabla & " ADD COLUMN referencia VARCHAR(70) AFTER id")
        actualizarCampos("ALTER TABLE " & tabla & " ADD COLUMN concepto TEXT AFTER referencia")
        actualizarCampos("ALTER TABLE " & tabla & " ADD COLUMN orden INT(11) DEFAULT 0  AFTER concepto")
        actualizarCampos("ALTER TABLE " & tabla & " ADD COLUMN idusuario INT(11)  DEFAULT 0 AFTER orden")
        actualizarCampos("ALTER TABLE " & tabla & " ADD COLUMN papelera BOOLEAN DEFAULT False AFTER idusuario")
        actualizarCampos("ALTER TABLE " & tabla & " ADD COLUMN modificacion DATETIME DEFAULT '2020-01-01 00:00:01' AFTER papelera")


        valor += 1
        frmProgreso.progreso(valor)
        Threading.Thread.Sleep(tiempoEspera)

        ' Products. The foreign key on idgrupo at the end needs alm_grupos to exist, which the
        ' earlier block ensures.
        tabla = "alm_productos"
        actualizartablas(tabla)
        'actualizamos los campos(servidor)
        actualizarCampos("ALTER TABLE " & tabla & " ADD COLUMN idgrupo INT(11) AFTER id")
        actualizarCampos("ALTER TABLE " & tabla & " ADD COLUMN referencia VARCHAR(70) AFTER idgrupo")
        actualizarCampos("ALTER TABLE " & tabla & " ADD COLUMN concepto TEXT AFTER referencia")
        actualizarCampos("ALTER TABLE " & tabla & " ADD COLUMN abreviado VARCHAR(50) AFTER concepto")
        actualizarCampos("ALTER TABLE " & tabla & " ADD COLUMN precio_venta DECIMAL(9,2) DEFAULT '0' AFTER abreviado")
        actualizarCampos("ALTER TABLE " & tabla & " ADD COLUMN incremento_combinacion DECIMAL(9,2) DEFAULT '0' AFTER precio_venta")
        actualizarCampos("ALTER TABLE " & tabla & " ADD COLUMN precio_compra DECIMAL(9,2) DEFAULT '0' AFTER incremento_combinacion")
        actualizarCampos("ALTER TABLE " & tabla & " ADD COLUMN peso BOOLEAN DEFAULT False  AFTER precio_compra")
        actualizarCampos("ALTER TABLE " & tabla & " ADD COLUMN dto DECIMAL(9,2) DEFAULT '0' AFTER peso")
        ' New products default to the tipoiva value REDUCIDO unless the caller sets another value.
        actualizarCampos("ALTER TABLE " & tabla & " ADD COLUMN tipoiva VARCHAR(50) DEFAULT 'REDUCIDO' AFTER dto")
        actualizarCampos("ALTER TABLE " & tabla & " ADD COLUMN tiporetencion VARCHAR(50) AFTER tipoiva")
        actualizarCampos("ALTER TABLE " & tabla & " ADD COLUMN especificaciones TEXT AFTER tiporetencion")
        actualizarCampos("ALTER TABLE " & tabla & " ADD COLUMN color VARCHAR(50) DEFAULT '-2039584' AFTER especificaciones")
        actualizarCampos("ALTER TABLE " & tabla & " ADD COLUMN udNotificacion INT(11) DEFAULT 0 AFTER color")
        actualizarCampos("ALTER TABLE " & tabla & " ADD COLUMN impresora VARCHAR(150) DEFAULT '' AFTER udNotificacion")
        actualizarCampos("ALTER TABLE " & tabla & " ADD COLUMN orden INT(11) DEFAULT 0  AFTER impresora")
        actualizarCampos("ALTER TABLE " & tabla & " ADD COLUMN sincronizadoHaddock BOOLEAN DEFAULT False AFTER orden")
        actualizarCampos("ALTER TABLE " & tabla & " ADD COLUMN idusuario INT(11) DEFAULT 0 AFTER sincronizadoHaddock")
        actualizarCampos("ALTER TABLE " & tabla & " ADD COLUMN papelera BOOLEAN DEFAULT False AFTER idusuario")
        actualizarCampos("ALTER TABLE " & tabla & " ADD COLUMN modificacion DATETIME DEFAULT '2020-01-01 00:00:01' AFTER papelera")
        actualizarCampos("ALTER TABLE " & tabla & " ADD CONSTRAINT alm_grupos_" & tabla & " FOREIGN KEY (idgrupo) REFERENCES alm_grupos(id) On DELETE CASCADE On UPDATE CASCADE")


        valor += 1
        frmProgreso.progreso(valor)
        Threading.Thread.Sleep(tiempoEspera)

        ' Recipe lines linking products to ingredients with a quantity. Only idproducto is
        ' constrained, so removing a product cascades to its lines, while removing an ingredient
        ' does not.
        tabla = "alm_productos_ingredientes"
        actualizartablas(tabla)
        'actualizamos los campos(servidor)
        actualizarCampos("ALTER TABLE " & tabla & " ADD COLUMN idproducto INT(11) AFTER id")
        actualizarCampos("ALTER TABLE " & tabla & " ADD COLUMN idingrediente INT(11) AFTER idproducto")
        actualizarCampos("ALTER TABLE " & tabla & " ADD COLUMN cantidad DECIMAL(9,2) DEFAULT '0' AFTER idingrediente")
        actualizarCampos("ALTER TABLE " & tabla & " ADD COLUMN orden INT(11) DEFAULT 0  AFTER cantidad")
        actualizarCampos("ALTER TABLE " & tabla & " ADD COLUMN idusuario INT(11)  DEFAULT 0 AFTER orden")
        actualizarCampos("ALTER TABLE " & tabla & " ADD COLUMN papelera BOOLEAN DEFAULT False AFTER idusuario")
        actualizarCampos("ALTER TABLE " & tabla & " ADD COLUMN modificacion DATETIME DEFAULT '2020-01-01 00:00:01' AFTER papelera")
        actualizarCampos("ALTER TABLE " & tabla & " ADD CONSTRAINT alm_productos_" & tabla & " FOREIGN KEY (idproducto) REFERENCES alm_productos(id) On DELETE CASCADE On UPDATE CASCADE")

        valor += 1
        frmProgreso.progreso(valor)
        Threading.Thread.Sleep(tiempoEspera)

        ' Table types with a number of diners. An empty table is filled from mesas.xml in the
        ' application folder.
        tabla = "alm_mesas"
        actualizartablas(tabla)
        'actualizamos los campos(servidor)
        actualizarCampos("ALTER TABLE " & tabla & " ADD COLUMN tipo VARCHAR(50) AFTER id")
        actualizarCampos("ALTER TABLE " & tabla & " ADD COLUMN comensales INT(11) AFTER tipo")

        dtAux = consultarRegistros("SELECT * FROM " & tabla & "")
        If dtAux.Rows.Count = 0 Then
            ' Reached only on an empty table, so the XML rows and the image copy in cargarTablas
            ' are applied at most once per database through this path.
            cargarTablas("mesas.xml")
        End If

        valor += 1
        frmProgreso.progreso(valor)
        Threading.Thread.Sleep(tiempoEspera)

        ' Staff; clave defaults to an empty string rather than null.
        tabla = "rrhh_personal"
        actualizartablas(tabla)
        'actualizamos los campos(servidor)
        actualizarCampos("ALTER TABLE " & tabla & " ADD COLUMN nombre VARCHAR(70) AFTER id")
        actualizarCampos("ALTER TABLE " & tabla & " ADD COLUMN telefono VARCHAR(12) AFTER nombre")
        actualizarCampos("ALTER TABLE " & tabla & " ADD COLUMN clave VARCHAR(12) DEFAULT '' AFTER telefono")
        actualizarCampos("ALTER TABLE " & tabla & " ADD COLUMN color VARCHAR(50) DEFAULT '-2039584' AFTER clave")
        actualizarCampos("ALTER TABLE " & tabla & " ADD COLUMN orden INT(11) DEFAULT 0  AFTER color")
        actualizarCampos("ALTER TABLE " & tabla & " ADD COLUMN idusuario INT(11)  DEFAULT 0 AFTER orden")
        actualizarCampos("ALTER TABLE " & tabla & " ADD COLUMN papelera BOOLEAN DEFAULT False AFTER idusuario")
        actualizarCampos("ALTER TABLE " & tabla & " ADD COLUMN modificacion DATETIME DEFAULT '2020-01-01 00:00:01' AFTER papelera")

        valor += 1
        frmProgreso.progreso(valor)
        Threading.Thread.Sleep(tiempoEspera)

        ' Rooms. The block must precede lcl_mesas, whose idsalon foreign key references this
        ' table.
        tabla = "lcl_salones"
        actualizartablas(tabla)
        'actualizamos los campos(servidor)
        actualizarCampos("ALTER TABLE " & tabla & " ADD COLUMN nombre VARCHAR(70) AFTER id")
        actualizarCampos("ALTER TABLE " & tabla & " ADD COLUMN color VARCHAR(50) DEFAULT '-2039584' AFTER nombre")
        actualizarCampos("ALTER TABLE " & tabla & " ADD COLUMN orden INT(11) DEFAULT 0  AFTER color")
        actualizarCampos("ALTER TABLE " & tabla & " ADD COLUMN idusuario INT(11)  DEFAULT 0 AFTER orden")
        actualizarCampos("ALTER TABLE " & tabla & " ADD COLUMN papelera BOOLEAN DEFAULT False AFTER idusuario")
        actualizarCampos("ALTER TABLE " & tabla & " ADD COLUMN modificacion DATETIME DEFAULT '2020-01-01 00:00:01' AFTER papelera")

        valor += 1
        frmProgreso.progreso(valor)
        Threading.Thread.Sleep(tiempoEspera)

        ' Placed tables within a room, with position x and y, a size factor tamaño that defaults
        ' to 1, a rotation flag, a status and the open invoice id.
        tabla = "lcl_mesas"
        actualizartablas(tabla)
        'actualizamos los campos(servidor)
        actualizarCampos("ALTER TABLE " & tabla & " ADD COLUMN idsalon INT(11)  DEFAULT 0 AFTER id")
        actualizarCampos("ALTER TABLE " & tabla & " ADD COLUMN idmesa INT(11)  DEFAULT 0 AFTER idsalon")
        actualizarCampos("ALTER TABLE " & tabla & " ADD COLUMN nombre VARCHAR(70) AFTER idmesa")
        actualizarCampos("ALTER TABLE " & tabla & " ADD COLUMN tamaño  DECIMAL(9,2) DEFAULT 1 AFTER nombre")
        actualizarCampos("ALTER TABLE " & tabla & " ADD COLUMN x INT(11) DEFAULT '0' AFTER tamaño")
        actualizarCampos("ALTER TABLE " & tabla & " ADD COLUMN y INT(11) DEFAULT '0' AFTER x")
        actualizarCampos("ALTER TABLE " & tabla & " ADD COLUMN rotar BOOLEAN DEFAULT False AFTER y")
        actualizarCampos("ALTER TABLE " & tabla & " ADD COLUMN estado VARCHAR(20) DEFAULT '' AFTER rotar")
        actualizarCampos("ALTER TABLE " & tabla & " ADD COLUMN idFactura INT(11)  DEFAULT 0 AFTER estado")
        actualizarCampos("ALTER TABLE " & tabla & " ADD CONSTRAINT lcl_salones_" & tabla & " FOREIGN KEY (idsalon) REFERENCES lcl_salones(id) On DELETE CASCADE On UPDATE CASCADE")

        ' Step 22, the last one, which fills the bar before the form closes.
        valor += 1
        frmProgreso.progreso(valor)
        Threading.Thread.Sleep(tiempoEspera)
        frmProgreso.Close()
    End Sub
    ''' <summary>
    ''' Copies the web API files only when the server host held in
    ''' modConexionServer.SERVIDORSERVIDOR equals localhost; for any other value nothing is copied.
    ''' The destination inside cargarApi is decided separately, from the control table.
    ''' </summary>
    Private Sub configurarServidor()
        If modConexionServer.SERVIDORSERVIDOR = "localhost" Then
            cargarApi()
        End If
    End Sub
    ''' <summary>
    ''' Creates the company database through conexion directly. Any failure, including an existing
    ''' database, is written to the console and ignored.
    ''' </summary>
    Private Sub crearBd(nombreBd As String)
        Try
            ' Backticks inside the name are doubled and the whole name is wrapped in backticks, so
            ' a name such as a`b becomes `a``b` and cannot end the identifier early.
            Dim cmd As New MySqlCommand("CREATE DATABASE `" & nombreBd.Replace("`", "``") & "`", conexion)
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            Console.WriteLine(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Creates a table holding only an auto-increment primary key; every other column comes later
    ''' through actualizarCampos. The same call therefore starts a fresh table and leaves an
    ''' existing one for the column statements to upgrade.
    ''' </summary>
    Private Sub actualizartablas(nombreTabla As String)
        Try
            modConexionServer.execSql("CREATE TABLE " & nombreTabla & " (id INT(6) NOT NULL AUTO_INCREMENT, PRIMARY KEY (id))", bdEmpresa)
        Catch ex As Exception
            ' Any exception, such as one raised for a table that already exists, is dropped here;
            ' only an empty line goes to the console, without the message.
            Console.WriteLine()
        End Try
    End Sub
    ''' <summary>
    ''' Runs one DDL or update statement against bdEmpresa. Errors are printed and swallowed, which
    ''' lets the long lists of ADD COLUMN and ADD CONSTRAINT calls be replayed on every run.
    ''' </summary>
    Private Sub actualizarCampos(sql As String)
        Try
            modConexionServer.execSql(sql, bdEmpresa)
        Catch ex As Exception
            Console.WriteLine(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Reads rows from bdEmpresa. There is no Try here, so any exception from consultar reaches
    ''' actualizaBaseEmpresaServer and stops the run, unlike failures in the DDL helpers.
    ''' </summary>
    Private Function consultarRegistros(sql As String) As DataTable
        Return modConexionServer.consultar(sql, bdEmpresa)
    End Function
    ''' <summary>
    ''' Loads seed data from an XML file next to the executable. The file is opened before the
    ''' Select Case, so it must exist whatever name is passed. Only mesas.xml has a branch; any
    ''' other name is loaded and then ignored.
    ''' </summary>
    Private Sub cargarTablas(fichero As String)
        Dim dir As String = My.Application.Info.DirectoryPath
        Dim archivoXML As String = dir & "\" & fichero

        Dim xml As New Xml.XmlDocument
        xml.Load(archivoXML)
        Dim nodeList As Xml.XmlNodeList
        Dim nodeLista As Xml.XmlNode

        Select Case fichero
            Case "mesas.xml"
                ' Each mesa element gives one alm_mesas row. The code reads the first child node
                ' as tipo and the second as comensales, by position rather than by tag name.
                nodeList = xml.GetElementsByTagName("mesa")
                For Each nodeLista In nodeList
                    ' Single quotes are doubled because the value is spliced into the SQL literal;
                    ' a tipo of O'Brien is sent as 'O''Brien'.
                    Dim tipo As String = nodeLista.ChildNodes(0).InnerText.Replace("'", "''")
                    ' Val reads the leading number and CInt rounds it. For example, "4" gives 4,
                    ' "4 sillas" gives 4, "4.6" gives 5, and an empty or non-numeric text gives 0.
                    Dim comensales As Integer = CInt(Val(nodeLista.ChildNodes(1).InnerText))
                    modConexionServer.execSql("INSERT INTO alm_mesas (tipo, comensales) VALUES ('" & tipo & "'," & comensales & ")", bdEmpresa)
                Next

                ' Default image folder in the local web root; it is replaced by a UNC path when
                ' the application's control table names another server.
                Dim dirDestino As String = "C:\wamp64\www\" & NOMBREAPP & "\archivo\mesas"
                ' Rows(0) requires at least one row in the application database's control table,
                ' which is a different table from the company control table seeded above.
                Dim servidor As String = modConexionApp.consultar("SELECT servidor FROM control").Rows(0).Item(0)
                If servidor <> "localhost" Then
                    dirDestino = "\\" + servidor + "\wamp64\www\" & NOMBREAPP & "\archivo\mesas"
                End If

                ' Images are copied only when the destination folder does not exist yet. If the
                ' folder is already there, no file is copied, even when some images are missing.
                If Not IO.Directory.Exists(dirDestino) Then
                    IO.Directory.CreateDirectory(dirDestino)

                    Dim carpetaOrigen As String = dir & "\mesas"

                    ' Get all files in the source folder
                    Dim archivos As String() = IO.Directory.GetFiles(carpetaOrigen)

                    ' Loop through each file and copy them to the destination folder
                    For Each archivo As String In archivos
                        Dim nombreArchivo As String = IO.Path.GetFileName(archivo)
                        ' .jpg is appended to the full source file name, so mesa1.png arrives as
                        ' mesa1.png.jpg and a file already named mesa1.jpg arrives as
                        ' mesa1.jpg.jpg.
                        Dim archivoDestino As String = IO.Path.Combine(dirDestino, nombreArchivo & ".jpg")

                        ' The destination folder has just been created, so no existing file can be
                        ' in the way of these copies.
                        FileCopy(archivo, archivoDestino)
                    Next
                End If
        End Select
    End Sub
    ''' <summary>
    ''' Copies the api folder from the application directory into NOMBREAPP\api under the web root.
    ''' The target is on this machine when control.servidor is localhost, and on that server's share
    ''' otherwise.
    ''' </summary>
    Friend Sub cargarApi()
        Dim dir As String = My.Application.Info.DirectoryPath
        Dim dirDestino As String = "C:\wamp64\www\" & NOMBREAPP & "\api"
        ' Same lookup as in cargarTablas, so the application database's control table must hold at
        ' least one row.
        Dim servidor As String = modConexionApp.consultar("SELECT servidor FROM control").Rows(0).Item(0)
        If servidor <> "localhost" Then
            dirDestino = "\\" + servidor + "\wamp64\www\" & NOMBREAPP & "\api"
        End If

        ' Source is an api subfolder beside the executable; if it is missing, Directory.GetFiles
        ' in CopiarCarpetaApi throws and the exception is not caught.
        Dim directorioOrigen As String = System.IO.Path.Combine(dir, "api")

        CopiarCarpetaApi(directorioOrigen, dirDestino)
    End Sub
    ''' <summary>
    ''' Recursive copy of a whole folder tree. Files are written first, then each subfolder is
    ''' copied by a call to itself with the matching destination path. An empty source only creates
    ''' the destination folder.
    ''' </summary>
    Public Sub CopiarCarpetaApi(ByVal origen As String, ByVal destino As String)
        ' Verificar si el directorio de destino existe. Si no existe, crearlo.
        If Not System.IO.Directory.Exists(destino) Then
            System.IO.Directory.CreateDirectory(destino)
        End If

        ' Obtener la lista de archivos en el directorio de origen.
        Dim archivos As String() = System.IO.Directory.GetFiles(origen)

        ' Copiar cada archivo al directorio de destino, sobreescribiendo si ya existe.
        For Each archivo As String In archivos
            Dim nombreArchivo As String = System.IO.Path.GetFileName(archivo)
            Dim rutaDestino As String = System.IO.Path.Combine(destino, nombreArchivo)
            ' Overwrite is true, so every call refreshes the API files already in place. The mesas
            ' images in cargarTablas are copied only once, by contrast.
            System.IO.File.Copy(archivo, rutaDestino, True)
        Next

        ' Copiar los subdirectorios recursivamente.
        For Each directorio As String In System.IO.Directory.GetDirectories(origen)
            Dim nombreDirectorio As String = System.IO.Path.GetFileName(directorio)
            Dim rutaDestino As String = System.IO.Path.Combine(destino, nombreDirectorio)
            ' The recursion creates each destination subfolder on entry, so the tree is rebuilt
            ' level by level at any depth.
            CopiarCarpetaApi(directorio, rutaDestino)
        Next
    End Sub

End Module
