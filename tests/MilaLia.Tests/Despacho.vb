' Enlace con la asesoría sobre su sustituto, las bases asesoria_god_* de stubs/despacho.sql
' en el MariaDB de las pruebas: la empresa 7 (CIF 12345678Z), actividades 21 y 22, usuarios 31 y 32.
<TestFixture, Apartment(Threading.ApartmentState.STA)>
Public Class Despacho
    ''' <summary>
    ''' Name of the advisory database for company 7. The sync test empties it, then reads back what
    ''' the program sent to it.
    ''' </summary>
    Private Const Asesoria As String = "asesoria_god_emp7"

    ''' <summary>
    ''' Each test starts with no queued dialog actions or captured messages, and with
    ''' Programa.Principal run again.
    ''' </summary>
    <SetUp>
    Public Sub Preparar()
        Pantalla.Vaciar()
        Programa.Principal()
    End Sub

    ' Cada prueba deja la empresa sin enlace y con su CIF, y sin las ventas de prueba.
    <TearDown>
    Public Sub Desenlazar()
        ' Turns off the sync flag, which the first and third tests leave on, so that a later
        ' startup does not send sales to the advisory.
        modConexionApp.execSql("UPDATE control SET sincronizaDespacho=False")
        ' Restores the CIF that the second test changes, and zeroes the three link ids that the
        ' first and third tests fill.
        Consulta("UPDATE empresas SET cif='12345678Z', iddespacho=0, idActividadDespacho=0, idUsuarioDespacho=0", "gtd_comun")
        ' Removes only what the sync test inserts. The product is matched by having no group,
        ' because its INSERT gives it none.
        Consulta("DELETE FROM ing_facturas WHERE numero IN (9001, 9002); DELETE FROM ing_clientes WHERE cif='B11111111';
                  DELETE FROM alm_productos WHERE concepto='Caña' AND idgrupo IS NULL", bdEmpresaServer)
    End Sub

    ' El usuario marca "Sincronización con despacho" (el clic le da el foco antes de marcarla).
    Private Sub MarcarSincronizacion(f As frmHerramientas)
        f.chSincronizarDespacho.Focus()
        f.chSincronizarDespacho.Checked = True
    End Sub

    <Test>
    Public Sub EnlazarGuardaLaEmpresaLaActividadYElUsuarioDeLaAsesoria()
        ' Records how many activities and users the combos offer after the box is checked. This is
        ' expected as "2/2": activities 21 and 22, users 31 and 32.
        Dim listas As String = ""
        EnHerramientas(Sub(f)
                           MarcarSincronizacion(f)
                           listas = f.txtActividades.Items.Count & "/" & f.txtUsuarios.Items.Count
                           ' Index 1 is the second entry of each list, so the saved pair should be
                           ' 22 and 32.
                           f.txtActividades.SelectedIndex = 1
                           f.txtUsuarios.SelectedIndex = 1
                           f.btnAceptar.PerformClick()
                       End Sub)
        ' Al volver a abrir Herramientas se ven los elegidos, y Aceptar los deja como estaban.
        Dim elegidos As String = ""
        EnHerramientas(Sub(f)
                           ' SelectedValue on the reopened form reflects what the first Aceptar
                           ' stored, not a fresh choice.
                           elegidos = f.txtActividades.SelectedValue & "/" & f.txtUsuarios.SelectedValue
                           f.btnAceptar.PerformClick()
                       End Sub)

        Assert.AreEqual("2/2", listas)
        Assert.AreEqual("22/32", elegidos)
        ' The three ids are read in column order and compared as integers. The 7 is the advisory's
        ' company, found through the CIF 12345678Z.
        Dim empresa = Consulta("SELECT iddespacho, idActividadDespacho, idUsuarioDespacho FROM empresas", "gtd_comun").Rows(0)
        Assert.AreEqual({7, 22, 32}, empresa.ItemArray.Select(Function(v) CInt(v)).ToArray())
        ' The sync flag lives in the program's own control table, reached through modConexionApp,
        ' not in gtd_comun.
        Assert.IsTrue(CBool(modConexionApp.consultar("SELECT sincronizaDespacho FROM control").Rows(0)(0)))
    End Sub

    <Test>
    Public Sub UnCifQueLaAsesoriaNoConoceSeAvisaYNoSeEnlaza()
        Consulta("UPDATE empresas SET cif='B99999999'", "gtd_comun")
        ' Starts as True, so the assertion below only passes if the program itself unchecked the
        ' box.
        Dim marcada As Boolean = True
        EnHerramientas(Sub(f)
                           MarcarSincronizacion(f)
                           ' Read right after checking, before Aceptar: a CIF the advisory does
                           ' not know has already undone the tick by this point.
                           marcada = f.chSincronizarDespacho.Checked
                           f.btnAceptar.PerformClick()
                       End Sub)

        CollectionAssert.Contains(Pantalla.Mensajes, "La empresa no se encuentra registrada en depacho")
        Assert.IsFalse(marcada)
        ' iddespacho stays at the 0 that the teardown left.
        Assert.AreEqual(0, CInt(Valor("SELECT iddespacho FROM empresas", "gtd_comun")))
        Assert.IsFalse(CBool(modConexionApp.consultar("SELECT sincronizaDespacho FROM control").Rows(0)(0)))
    End Sub

    <Test>
    Public Sub LasVentasCobradasLleganALaAsesoriaConSuBaseSuIvaYSuClienteUnaSolaVez()
        ' Empties the advisory tables, so the final count and the single-row reads only see what
        ' this test sends.
        For Each tabla In {"ing_facturaspartidas", "ing_facturas", "ing_clientes_locales", "ing_clientes"}
            Consulta("DELETE FROM " & tabla, Asesoria)
        Next
        ' Links the company and turns sync on directly in the database, without going through
        ' Herramientas.
        Consulta("UPDATE empresas SET iddespacho=7, idActividadDespacho=22, idUsuarioDespacho=32", "gtd_comun")
        modConexionApp.execSql("UPDATE control SET sincronizaDespacho=True")
        ' Runs the INSERT and LAST_INSERT_ID in one batch on the same connection, and returns the
        ' new row's id as an Integer.
        Dim id = Function(sql As String) CInt(Valor(sql & "; SELECT LAST_INSERT_ID()", bdEmpresaServer))
        ' 6.05 includes 21 % VAT, so the base per unit is 6.05 / 1.21 = 5.00.
        Dim producto = id("INSERT INTO alm_productos (concepto, precio_venta) VALUES ('Caña', 6.05)")
        Dim cliente = id("INSERT INTO ing_clientes (nombre, apellido1, cif, poblacion) VALUES ('Hostal', 'Sol', 'B11111111', 'Madrid')")
        Consulta("INSERT INTO ing_clientes_locales (idcliente, direccion, poblacion) VALUES (" & cliente & ", 'Mayor 1', 'Madrid')", bdEmpresaServer)
        ' Dos ventas cobradas de cañas a 6,05 (IVA general, 21 %): 2 sin cliente y 4 al Hostal Sol.
        For Each venta In {(9001, 0, "2", "12.10"), (9002, cliente, "4", "24.20")}
            ' Client 0 stands for a sale with no client. The amount is quantity times price: 2 ×
            ' 6.05 = 12.10 and 4 × 6.05 = 24.20.
            Dim factura = id("INSERT INTO ing_facturas (fecha, hora, numero, idcliente, importe, estado) VALUES (CURDATE(), '13:00', " & venta.Item1 & ", " & venta.Item2 & ", " & venta.Item4 & ", 'COBRADO')")
            Consulta("INSERT INTO ing_facturaspartidas (idfactura, idProducto, cantidad, precio, total, iva) VALUES (" & factura & ", " & producto & ", " & venta.Item3 & ", 6.05, " & venta.Item4 & ", 21)", bdEmpresaServer)
        Next

        ' La caja ("localhost") las envía al arrancar la pantalla principal: www.google.com contesta
        ' al ping en esta máquina (servicios.sh).
        Rearrancar()

        Dim enviada = Consulta("SELECT * FROM ing_facturas WHERE numero=9002", Asesoria).Rows(0)
        ' The base is taken out of the VAT-inclusive total: 24.20 / 1.21 = 20.00, leaving 4.20 of
        ' VAT.
        Assert.AreEqual({20D, 4.2D, 24.2D}, {enviada("base"), enviada("iva"), enviada("total")})
        ' The client name arrives as name and first surname joined by a space. Activity and user
        ' come from the company's link, 22 and 32.
        Assert.AreEqual({"B11111111", "Hostal Sol", "22", "32"}, {enviada("cif"), enviada("cliente"), CStr(enviada("idactividad")), CStr(enviada("idusuario"))})
        ' The sale without a client also arrives: 12.10 / 1.21 = 10.00.
        Assert.AreEqual(10D, Valor("SELECT base FROM ing_facturas WHERE numero=9001", Asesoria))
        ' The quantity is stored with two decimals, so 4 reads back as "4.00".
        Assert.AreEqual("Caña|4.00", Valor("SELECT CONCAT(concepto, '|', cantidad) FROM ing_facturaspartidas WHERE idfactura=" & enviada("id"), Asesoria))
        ' The client's local address travels along with the client, found in the advisory by CIF.
        Assert.AreEqual("Mayor 1", Valor("SELECT l.direccion FROM ing_clientes_locales l JOIN ing_clientes c ON c.id=l.idcliente WHERE c.cif='B11111111'", Asesoria))
        ' Locally the invoice is marked as synced and keeps the advisory's id, which links the two
        ' rows.
        Assert.AreEqual(enviada("id"), Valor("SELECT iddespacho FROM ing_facturas WHERE numero=9002 AND sincronizadoDespacho", bdEmpresaServer))
        ' The last-sync stamp in control begins with today's date in yyyy-MM-dd.
        StringAssert.StartsWith(Format(Today, "yyyy-MM-dd"), CStr(modConexionApp.consultar("SELECT sincronizacionDespacho FROM control").Rows(0)(0)))

        Rearrancar()
        ' A second startup must not resend invoices already marked as synced, so there are still
        ' exactly 2 rows.
        Assert.AreEqual(2, CInt(Valor("SELECT COUNT(*) FROM ing_facturas WHERE numero IN (9001, 9002)", Asesoria)))
    End Sub
End Class
