' Importación de Taberdic: un primer arranque sobre un servidor vacío importa desde la
' ficha de la nueva empresa la base base_comun de Taberdic, hecha con el sustituto de Jet. Va la
' última (por nombre) porque rehace el primer arranque; al terminar deja el de siempre.
<TestFixture, Apartment(Threading.ApartmentState.STA)>
Public Class ZImportacionTaberdic

    <SetUp>
    Public Sub Empezar()
        ' Runs before each test, so the check at the end that Pantalla.Pendientes is zero only
        ' counts the forms this test registers with AlAbrir.
        Pantalla.Vaciar()
    End Sub

    ' OleDbConnection y OleDbCommand del sustituto de Jet, que van dentro de MilaLia.exe: el nombre
    ' choca con los de System.Data, así que se crean por su tipo.
    Private Shared Function Jet(clase As String, ParamArray argumentos() As Object) As Object
        ' Looks the type up by its full name, "System.Data.OleDb." plus the class, in the assembly
        ' that holds modConexionApp, and lets Activator pick the constructor that matches the
        ' arguments. Jet("OleDbCommand", sql, cn) calls the (String, connection) constructor. The
        ' result is typed Object, so every later member call on it is late-bound.
        Return Activator.CreateInstance(GetType(modConexionApp).Assembly.GetType("System.Data.OleDb." & clase), argumentos)
    End Function

    ' Una tabla como las crea el programa en Jet: vacía y después columna a columna.
    Private Shared Sub Tabla(cn As Object, nombre As String, ParamArray columnas() As String)
        ' The table is created with no columns and then altered once per column, in the order
        ' given, so the first column listed is the first one added.
        Jet("OleDbCommand", "CREATE TABLE " & nombre, cn).ExecuteNonQuery()
        For Each columna In columnas
            Jet("OleDbCommand", "ALTER TABLE " & nombre & " ADD COLUMN " & columna, cn).ExecuteNonQuery()
        Next
    End Sub

    ''' <summary>
    ''' Each entry in valores is pasted as-is into its own INSERT, so text values must bring their
    ''' own quotes and Jet date literals their # marks.
    ''' </summary>
    Private Shared Sub Filas(cn As Object, tabla As String, columnas As String, ParamArray valores() As String)
        For Each fila In valores
            Jet("OleDbCommand", "INSERT INTO " & tabla & " (" & columnas & ") VALUES (" & fila & ")", cn).ExecuteNonQuery()
        Next
    End Sub

    ' Carpeta de Taberdic con su base_comun: empresa, tres empleados, dos grupos con productos, un
    ' salón con su plano (plano_1, sin extensión) y dos mesas, un cliente y dos facturas del
    ' histórico de este año.
    Private Shared Function CrearTaberdic(carpetaTaberdic As String) As String
        ' A folder left by an earlier run is removed first, because ADOX refuses to create a
        ' database over an existing file.
        If Directory.Exists(carpetaTaberdic) Then Directory.Delete(carpetaTaberdic, True)
        Directory.CreateDirectory(carpetaTaberdic)
        Using plano As New Bitmap(64, 48)
            ' The plan is written as PNG data under a name with no extension, and its 64 by 48
            ' size is checked again after the import.
            plano.Save(Path.Combine(carpetaTaberdic, "plano_1"), Drawing.Imaging.ImageFormat.Png)
        End Using
        ' The same string, password included, is used both to create the file and to open it.
        Dim cadena = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & carpetaTaberdic & "\base_comun;Jet OLEDB:Database Password=taberdic"
        ' Call lets VB run Create on a new Catalog without keeping the object.
        Call New ADOX.Catalog().Create(cadena)
        Dim cn = Jet("OleDbConnection")
        cn.ConnectionString = cadena
        cn.Open()
        ' The same fifteen address columns are shared by empresas and clientes, and
        ' columnasDireccion must list them in this order because each value row below gives
        ' fifteen address values by position.
        Dim direccion = {"via varchar(255)", "direccion varchar(255)", "numero varchar(255)", "escalera varchar(255)", "piso varchar(255)", "puerta varchar(255)",
                         "codigopostal varchar(255)", "poblacion varchar(255)", "Provincia varchar(255)", "Pais varchar(255)", "cif varchar(255)",
                         "telefono varchar(255)", "telefono2 varchar(255)", "fax varchar(255)", "email varchar(255)"}
        Dim columnasDireccion = "via, direccion, numero, escalera, piso, puerta, codigopostal, poblacion, Provincia, Pais, cif, telefono, telefono2, fax, email"
        Tabla(cn, "empresas", {"id Counter PRIMARY KEY", "nombrecomercial varchar(255)", "nombre varchar(255)"}.Concat(direccion).ToArray())
        Filas(cn, "empresas", "nombrecomercial, nombre, " & columnasDireccion,
              "'Casa Pepe', 'Pepe García', 'CALLE', 'Sol', '4', '', '', '', '28013', 'Madrid', 'Madrid', 'ESPAÑA', 'B12345674', '915551234', '', '', ''")
        Tabla(cn, "personal", "id Counter PRIMARY KEY", "nombre varchar(255)", "telefono varchar(255)", "clave varchar(255)", "color varchar(255)")
        Filas(cn, "personal", "nombre, telefono, clave, color", "'Ana', '600111222', '', '-32768'", "'Juan', '', '', '-16776961'", "'Rosa', '', '', '-65536'")
        Tabla(cn, "grupos", "id Counter PRIMARY KEY", "nombre varchar(255)", "impresora varchar(255)", "color varchar(255)", "visible YesNo")
        Filas(cn, "grupos", "nombre, impresora, color, visible", "'Bebidas', '', '-1', True", "'Tapas', '', '-1', True")
        Tabla(cn, "productos", "id Counter PRIMARY KEY", "idgrupo integer", "nombre varchar(255)", "precio single", "color varchar(255)")
        ' The idgrupo values rely on the fresh Counter ids being 1 for Bebidas and 2 for Tapas, so
        ' Caña and Vino fall under Bebidas, which is what the test later checks.
        Filas(cn, "productos", "idgrupo, nombre, precio, color", "1, 'Caña', 1.5, '-1'", "1, 'Vino', 2.25, '-1'", "2, 'Croquetas', 6.5, '-1'")
        Tabla(cn, "salones", "id Counter PRIMARY KEY", "nombre varchar(255)", "color varchar(255)")
        Filas(cn, "salones", "nombre, color", "'Terraza', '-1'")
        Tabla(cn, "salones_mesas", "id Counter PRIMARY KEY", "idsalon integer", "idmesa integer", "nombre varchar(255)", "tamaño single", "x integer", "y integer", "rotar YesNo")
        Filas(cn, "salones_mesas", "idsalon, idmesa, nombre, tamaño, x, y, rotar", "1, 1, 'T1', 1, 20, 20, False", "1, 2, 'T2', 1.5, 120, 20, True")
        Tabla(cn, "clientes", {"id Counter PRIMARY KEY", "nombre varchar(255)"}.Concat(direccion).ToArray())
        Filas(cn, "clientes", "nombre, " & columnasDireccion,
              "'Eventos Sol', 'CALLE', 'Luna', '1', '', '', '', '28013', 'Madrid', 'Madrid', 'ESPAÑA', 'B87654321', '915550000', '', '', 'sol@example.com'")
        ' Las fechas del histórico, en literales de Jet (mes/día/año), son de este año: las que la
        ' lista del histórico muestra al abrirse.
        Dim hoy = Date.Today
        ' Row 1 is dated 1 January and goes to client 1, and row 2 is dated today with idcliente
        ' 0. Their totals, 5.25 + 6.5, make the 11.75 checked in the list total and in the
        ' imported payments.
        Tabla(cn, "historico", "id Counter PRIMARY KEY", "idmesa integer", "fecha DATE", "hora time", "numero integer", "idcliente integer", "idpersonal integer", "total single")
        Filas(cn, "historico", "idmesa, fecha, hora, numero, idcliente, idpersonal, total",
              $"1, #1/1/{hoy.Year}#, '13:30', 1, 1, 1, 5.25", $"2, #{hoy.Month}/{hoy.Day}/{hoy.Year}#, '14:00', 2, 0, 2, 6.5")
        Tabla(cn, "historico_partidas", "id Counter PRIMARY KEY", "idhistorico integer", "concepto varchar(255)", "cantidad single", "precio single", "total single")
        ' Rows 1 and 2 belong to historico 1 (3 + 2.25 = 5.25), and row 3 to historico 2. Every
        ' concept is a product name, and the test expects all three imported lines to point at a
        ' product.
        Filas(cn, "historico_partidas", "idhistorico, concepto, cantidad, precio, total",
              "1, 'Caña', 2, 1.5, 3", "1, 'Vino', 1, 2.25, 2.25", "2, 'Croquetas', 1, 6.5, 6.5")
        ' The connection is closed before the program opens the same file for the import.
        cn.Close()
        Return carpetaTaberdic
    End Function

    ''' <summary>
    ''' Only direct children are read, in the order of the Controls collection.
    ''' </summary>
    Private Shared Function Textos(c As Control) As List(Of String)
        Return c.Controls.Cast(Of Control).Select(Function(b) b.Text).ToList()
    End Function

    <Test>
    Public Sub PrimerArranqueConServidorVacioImportaTaberdicYSeVeEnElPrograma()
        Dim origen = CrearTaberdic(Path.Combine(Path.GetTempPath(), "taberdic_milalia"))
        Try
            EmpezarDeCero()
            Dim salones, grupos, personal As New List(Of String)
            ' None of these handlers runs yet. Each waits for a form of its type to open, and they
            ' all fire inside modEjecuciones.main below.
            AlAbrir(Of frmEditarEmpresa)(Sub(f)
                f.tcEmpresa.SelectedTab = f.tpConfiguracion
                Pulsar(f.btnImportarDatosTaberdic)
            End Sub)
            AlAbrir(Of frmImportarTaberdic)(Sub(f)
                f.txtRuta.Text = origen
                ' The history is imported too, because the client, total and invoice checks depend
                ' on it.
                f.chHistorico.Checked = True
                f.btnAceptar.PerformClick()
            End Sub)
            Dim productos, mesas, clientes, historico As New List(Of String)
            Dim total As String = ""
            Dim plano As Size
            ' Table names are read one level below pbPlano: each table is a control whose own
            ' children carry the texts.
            AlAbrir(Of frmSalon)(Sub(f)
                mesas = f.pbPlano.Controls.Cast(Of Control).SelectMany(Function(m) Textos(m)).ToList()
                plano = f.pbPlano.Image.Size
                f.btnCerrar.PerformClick()
            End Sub)
            AlAbrir(Of frmImformes)(Sub(f)
                Pulsar(f.btnClientes)
                Pulsar(f.btnHistorico)
                f.btnCerrar.PerformClick()
            End Sub)
            AlAbrir(Of frmListadoClientes)(Sub(f)
                ' The second column of the client list holds the name, and the third column of the
                ' history list is what gets counted.
                clientes = f.lvListado.Items.Cast(Of ListViewItem).Select(Function(i) i.SubItems(1).Text).ToList()
                f.btnCerrar.PerformClick()
            End Sub)
            AlAbrir(Of frmListadoHistoricos)(Sub(f)
                historico = f.lvHistorico.Items.Cast(Of ListViewItem).Select(Function(i) i.SubItems(2).Text).ToList()
                total = f.lbTotal.Text
                f.btnCerrar.PerformClick()
            End Sub)
            ' En la pantalla principal del primer arranque, en cuanto se puede usar (aunque una
            ' importación fallida deje encima la ventana de progreso): los salones, grupos y personal,
            ' los productos de un grupo, las mesas del salón, el cliente y el histórico.
            ' Como en Principal, antes se espera el aviso de la búsqueda de actualizaciones.
            Dim fallo As Exception = Nothing
            Dim antes = Pantalla.Mensajes.Count
            Dim abierta = Date.MaxValue
            ' This is a Windows Forms timer, so its Tick runs on this STA thread inside the
            ' message loop that main starts.
            Dim reloj As New Timer With {.Interval = 200}
            AddHandler reloj.Tick, Sub()
                                       Dim f = Application.OpenForms.OfType(Of frmPrincipal)().FirstOrDefault(Function(p) p.Visible AndAlso p.Enabled)
                                       ' The timer keeps waiting while no visible, enabled main
                                       ' form exists or any modal form is still open.
                                       If f Is Nothing OrElse Application.OpenForms.Cast(Of Form)().Any(Function(x) x.Modal) Then Return
                                       If abierta = Date.MaxValue Then abierta = Now
                                       ' Once the screen is usable, the timer waits for a new
                                       ' message, or for 3 seconds after the first usable tick.
                                       ' The timer is stopped before the work, so the body runs
                                       ' only once.
                                       If Pantalla.Mensajes.Count = antes AndAlso Now < abierta.AddSeconds(3) Then Return
                                       reloj.Stop()
                                       Try
                                           salones = Textos(f.pnSalones)
                                           grupos = Textos(f.pnProductos)
                                           personal = Textos(f.pnPersonal)
                                           ' Pressing the Bebidas group swaps pnProductos to that
                                           ' group's products, which is why productos is read
                                           ' afterwards.
                                           Pulsar(f.pnProductos.Controls.Cast(Of Control).First(Function(b) b.Text = "Bebidas"))
                                           productos = Textos(f.pnProductos)
                                           ' The first salon button opens frmSalon, and Informes
                                           ' opens frmImformes, and the handlers registered above
                                           ' answer both.
                                           Pulsar(f.pnSalones.Controls(0))
                                           Pulsar(f.btnInformes)
                                       Catch ex As Exception
                                           ' An exception thrown inside a Tick handler would not
                                           ' reach the test, so it is kept and rethrown once main
                                           ' returns.
                                           fallo = ex
                                       End Try
                                       ' Closing the main form is what lets modEjecuciones.main
                                       ' return, so the assertions can run.
                                       f.Close()
                                   End Sub
            reloj.Start()
            modEjecuciones.main()
            ' ExceptionDispatchInfo rethrows with the stack trace from inside the handler.
            If fallo IsNot Nothing Then Runtime.ExceptionServices.ExceptionDispatchInfo.Capture(fallo).Throw()

            Assert.AreEqual("Casa Pepe", Valor("SELECT nombrecomercial FROM empresas", "gtd_comun"))
            CollectionAssert.AreEquivalent({"Terraza"}, salones)
            CollectionAssert.AreEquivalent({"Bebidas", "Tapas"}, grupos)
            CollectionAssert.IsSubsetOf({"Ana", "Juan", "Rosa"}, personal)
            CollectionAssert.IsSubsetOf({"Caña", "Vino"}, productos)
            CollectionAssert.AreEquivalent({"T1", "T2"}, mesas)
            Assert.AreEqual(New Size(64, 48), plano)
            Assert.AreEqual(0, Pantalla.Pendientes, "quedaron pantallas sin abrir")
            CollectionAssert.Contains(clientes, "Eventos Sol")
            Assert.AreEqual(FormatNumber(11.75), total)
            ' Two rows are expected, or one when today is 1 January and both dates fall on the
            ' same day.
            Assert.AreEqual(If(Date.Today.DayOfYear = 1, 1, 2), historico.Count)
            ' The company database is named gtd_emp followed by the id of the loaded company.
            Dim bd = "gtd_emp" & RWEMPRESA("id")
            Assert.AreEqual(3, CInt(Valor("SELECT COUNT(*) FROM ing_facturaspartidas WHERE idProducto<>0", bd)))
            Assert.AreEqual(Valor("SELECT id FROM ing_clientes WHERE cif='B87654321'", bd), Valor("SELECT idcliente FROM ing_facturas WHERE numero=1", bd))
            Assert.AreEqual(11.75, CDbl(Valor("SELECT SUM(cobrado) FROM ing_facturascobros", bd)), 0.001)
        Finally
            ' Cleanup runs even when an assertion fails, so the next first start does not see this
            ' run's Taberdic folder or stored plan files.
            Directory.Delete(origen, True)
            Dim planos = Path.Combine(Datos, "www", "MilaLia", "archivo", "emp_1")
            If Directory.Exists(planos) Then Directory.Delete(planos, True)
            ' Sin avisos de otra pantalla principal aún abiertos al empezar el siguiente arranque.
            Esperar(Function() False, 1)
            ' The next first start must not begin while a modal form is still open.
            Esperar(Function() Not Application.OpenForms.Cast(Of Form).Any(Function(x) x.Modal))
            PrimerArranque()
        End Try
    End Sub
End Class
