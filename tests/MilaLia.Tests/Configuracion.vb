' Pantallas de configuración, abiertas con el botón Configuración de la pantalla
' principal (tras frmLogin cuando algún empleado tiene clave): personal, salones y mesas, grupos y
' combinaciones, productos, clientes y modelo de impresora del cajón. Cada prueba comprueba lo que
' queda escrito y cómo lo usa después la pantalla principal.
<TestFixture, Apartment(Threading.ApartmentState.STA)>
Public Class Configuracion
    ''' <summary>
    ''' Main screen shared by every test in the fixture. It is taken once in Preparar, and the tests
    ''' read its panels (pnPersonal, pnSalones, pnProductos, lbMesa) after each configuration dialog
    ''' has closed.
    ''' </summary>
    Private f As frmPrincipal
    ''' <summary>
    ''' Company database on the server, read once from bdEmpresaServer. Every Consulta and Valor in
    ''' the fixture runs against it.
    ''' </summary>
    Private bd As String
    ''' <summary>
    ''' Ids of table B1 and employee Camarero, inserted in Preparar. The product test uses them with
    ''' Pedir to place a real order.
    ''' </summary>
    Private idMesa, idCamarero As Integer

    ''' <summary>
    ''' Runs once before the tests. It adds a salon Barra with one table B1 at (10,10) and an
    ''' employee Camarero, so the product test has a table and a waiter whatever earlier fixtures
    ''' left behind.
    ''' </summary>
    <OneTimeSetUp>
    Public Sub Preparar()
        f = Principal()
        bd = bdEmpresaServer
        Consulta("INSERT INTO lcl_salones (nombre) VALUES ('Barra')", bd)
        ' The INSERT ... SELECT MAX(id) hangs the table on the salon inserted just before. Any
        ' other salon inserted between these two statements would receive it instead.
        Consulta("INSERT INTO lcl_mesas (idsalon, idmesa, nombre, x, y) SELECT MAX(id), 1, 'B1', 10, 10 FROM lcl_salones", bd)
        ' MAX(id) read straight after the insert gives the new row's id. The same holds for the
        ' employee two lines below.
        idMesa = Valor("SELECT MAX(id) FROM lcl_mesas", bd)
        Consulta("INSERT INTO rrhh_personal (nombre, telefono) VALUES ('Camarero', '')", bd)
        idCamarero = Valor("SELECT MAX(id) FROM rrhh_personal", bd)
        ' Called after the inserts, so the shared main screen starts the tests from its cleared
        ' state.
        f.limpiarTodo()
    End Sub

    <SetUp>
    Public Sub Limpiar()
        ' Emptying the screen messages before each test lets the product-validation test count
        ' exactly its own two warnings.
        Pantalla.Vaciar()
    End Sub

    ' La pantalla principal queda habilitada para las demás pruebas, como tras volver de los
    ' diálogos con la interfaz libre.
    <TearDown>
    Public Sub Rehabilitar()
        ' Raising the idle event by hand runs the Application.Idle handlers that a real message
        ' loop would run between dialogs.
        Application.RaiseIdle(EventArgs.Empty)
    End Sub

    ''' <summary>
    ''' Adds Marta and Pedro, changes Pedro's phone and colour, deletes Marta and moves Pedro up one
    ''' place. It then checks both the rrhh_personal rows and the buttons on the main screen.
    ''' </summary>
    <Test>
    Public Sub PersonalSeAñadeModificaOrdenaYBorraYLaPantallaPrincipalLoSigue()
        Dim arriba As String = ""
        ' Each AlAbrir is set up before the click that opens its form. This whole handler only
        ' runs once AbrirConfiguracion presses the Personal button at the end.
        AlAbrir(Of frmListadoPersonal)(
            Sub(l)
                ' For each name, the editor handler is registered first and then btnAñadir opens
                ' the editor, so two employees are created in turn.
                For Each nombre In {"Marta", "Pedro"}
                    AlAbrir(Of frmEditarPersonal)(Sub(p)
                                                      p.txtNombre.Text = nombre
                                                      p.txtTelefono.Text = "600000000"
                                                      p.BackColor = Color.Orange
                                                      p.btnAceptar.PerformClick()
                                                  End Sub)
                    Pulsar(l.btnAñadir)
                Next
                ' Handler for the editor that btnModificar opens once Pedro is selected. It
                ' changes the phone from 600000000 to 611222333 and the colour to Plum.
                AlAbrir(Of frmEditarPersonal)(Sub(p)
                                                  p.txtTelefono.Text = "611222333"
                                                  p.BackColor = Color.Plum
                                                  p.btnAceptar.PerformClick()
                                              End Sub)
                Elegir(l.lvListado, "Pedro", 1)
                Pulsar(l.btnModificar)
                ' Delete handlers: Eliminar in the editor, then Sí in the confirmation frmMensaje.
                ' No button is pressed in between, so the Elegir call with True below is what
                ' opens Marta's editor.
                AlAbrir(Of frmEditarPersonal)(Sub(p) p.btnEliminar.PerformClick())
                AlAbrir(Of frmMensaje)(Sub(m) m.btnSi.PerformClick())
                Elegir(l.lvListado, "Marta", 1, True)
                ' Pedro sube por encima del de arriba; el orden se guarda al cerrar.
                Elegir(l.lvListado, "Pedro", 1)
                arriba = l.lvListado.Items(l.lvListado.SelectedIndices(0) - 1).SubItems(1).Text
                Pulsar(l.btnSubirOrden)
                Pulsar(l.btnCerrar)
            End Sub)
        AbrirConfiguracion(Function(c) c.btnPersonal)

        Dim pedro = Consulta("SELECT * FROM rrhh_personal WHERE nombre='Pedro'", bd).Rows(0)
        Assert.AreEqual("611222333", pedro("telefono"))
        Assert.AreEqual(Color.Plum.ToArgb(), CInt(pedro("color")))
        ' Deleting only sets papelera; the row stays in the table.
        Assert.IsTrue(Valor("SELECT papelera FROM rrhh_personal WHERE nombre='Marta'", bd))
        Dim botones = f.pnPersonal.Controls.OfType(Of Button).Select(Function(b) b.Text).ToList()
        Assert.That(botones, Has.Member("Pedro").And.No.Member("Marta"))
        Assert.Less(botones.IndexOf("Pedro"), botones.IndexOf(arriba))
        Assert.AreEqual(Color.Plum.ToArgb(), Boton(f.pnPersonal, "Pedro").BackColor.ToArgb())
    End Sub

    ''' <summary>
    ''' Creates salon Jardín with tables dragged into place, removes a table and a spare salon, then
    ''' uses the salon from the main screen.
    ''' </summary>
    <Test>
    Public Sub UnSalonNuevoConTresMesasColocadasSeUsaDesdeLaPantallaPrincipal()
        AlAbrir(Of frmListaSalones)(
            Sub(l)
                AlAbrir(Of frmEditarSalon)(Sub(s)
                                               s.txtNombre.Text = "Jardín"
                                               s.btnAceptar.PerformClick()
                                           End Sub)
                Pulsar(l.btnAñadirSalon)
                ' Selects the new salon by exact text so the table tools act on it.
                l.lbSalones.SelectedIndex = l.lbSalones.FindStringExact("Jardín")
                ' Cuatro mesas de los tipos 1, 2, 3 y 1; la segunda se arrastra y la cuarta se quita.
                For Each tipo In {0, 1, 2, 0}
                    ' Clicking item 0, 1 or 2 of flMesas adds a table to the plan. The tables are
                    ' named in order "1" to "4", as the lookups by Name below rely on.
                    Raton(l.flMesas.Controls(tipo), "Click")
                Next
                Dim mesa = l.pnPlano.Controls.Cast(Of Control).Single(Function(m) m.Name = "2")
                Raton(mesa, "MouseDown", New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0))
                Raton(mesa, "MouseMove", New MouseEventArgs(MouseButtons.Left, 0, 305, 205, 0))
                Raton(mesa, "MouseUp", New MouseEventArgs(MouseButtons.Left, 1, 305, 205, 0))
                ' MouseDown on table 4 selects it, so btnEliminarMesa removes that one and three
                ' tables remain.
                Raton(l.pnPlano.Controls.Cast(Of Control).Single(Function(m) m.Name = "4"), "MouseDown", New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0))
                Pulsar(l.btnEliminarMesa)
                ' Un salón añadido por error se borra desde su edición.
                AlAbrir(Of frmEditarSalon)(Sub(s)
                                               s.txtNombre.Text = "Provisional"
                                               s.btnAceptar.PerformClick()
                                           End Sub)
                Pulsar(l.btnAñadirSalon)
                l.lbSalones.SelectedIndex = l.lbSalones.FindStringExact("Provisional")
                AlAbrir(Of frmEditarSalon)(Sub(s) s.btnEliminar.PerformClick())
                AlAbrir(Of frmMensaje)(Sub(m) m.btnSi.PerformClick())
                Pulsar(l.btnModificarSalon)
                Pulsar(l.btnCerrar)
            End Sub)
        AbrirConfiguracion(Function(c) c.btnSalones)

        ' papelera=False keeps only the live Jardín row.
        Dim idSalon As Integer = Valor("SELECT id FROM lcl_salones WHERE nombre='Jardín' AND papelera=False", bd)
        Dim mesas = Consulta("SELECT * FROM lcl_mesas WHERE idsalon=" & idSalon & " ORDER BY nombre", bd)
        ' Ordered by nombre: the names 1, 2, 3 go with idmesa 1, 2, 3, and only the second table
        ' moved.
        Assert.AreEqual({"1", "2", "3"}, mesas.Rows.Cast(Of DataRow).Select(Function(m) CStr(m("nombre"))).ToArray())
        Assert.AreEqual({1, 2, 3}, mesas.Rows.Cast(Of DataRow).Select(Function(m) CInt(m("idmesa"))).ToArray())
        Assert.AreEqual({10, 310, 10}, mesas.Rows.Cast(Of DataRow).Select(Function(m) CInt(m("x"))).ToArray())
        Assert.AreEqual({10, 210, 10}, mesas.Rows.Cast(Of DataRow).Select(Function(m) CInt(m("y"))).ToArray())
        ' New tables start free, with an empty estado and no invoice (idFactura 0).
        Assert.IsTrue(mesas.Rows.Cast(Of DataRow).All(Function(m) m("estado") = "" AndAlso m("idFactura") = 0))
        Assert.IsTrue(Valor("SELECT papelera FROM lcl_salones WHERE nombre='Provisional'", bd))
        Assert.That(f.pnSalones.Controls.OfType(Of Button).Select(Function(b) b.Text), Has.No.Member("Provisional"))

        ' El salón está en la pantalla principal; su plano muestra las tres mesas y la segunda se abre.
        Dim vistas As New List(Of String)
        ' On frmSalon each table control on pbPlano carries its label as first child. Text and
        ' parent position are recorded, then the label of table 2 is clicked.
        AlAbrir(Of frmSalon)(Sub(s)
                                 Dim etiquetas = s.pbPlano.Controls.Cast(Of Control).Select(Function(m) m.Controls(0)).ToList()
                                 vistas.AddRange(etiquetas.Select(Function(e) e.Text & "@" & e.Parent.Left & "," & e.Parent.Top))
                                 Raton(etiquetas.Single(Function(e) e.Text = "2"), "Click")
                             End Sub)
        Pulsar(Boton(f.pnSalones, "Jardín"))
        ' The plan does not show the stored coordinates: (10,10) appears at 13,13 and (310,210) at
        ' 415,281.
        Assert.AreEqual({"1@13,13", "2@415,281", "3@13,13"}, vistas.OrderBy(Function(v) v).ToArray())
        ' Clicking table 2 on the plan makes it the current table of the main screen.
        Assert.AreEqual("Salon: Jardín - Mesa: 2", f.lbMesa.Text)
    End Sub

    ''' <summary>
    ''' Creates group Salsas, then Tapas combined with Salsas, and reopens Tapas to see the
    ''' combination.
    ''' </summary>
    <Test>
    Public Sub UnGrupoNuevoQuedaConElGrupoConQueSeCombina()
        Dim combinaciones As New List(Of String)
        AlAbrir(Of frmListaProductos)(
            Sub(l)
                AlAbrir(Of frmEditarGrupo)(Sub(g)
                                               g.txtNombre.Text = "Salsas"
                                               g.btnAceptar.PerformClick()
                                           End Sub)
                ' btnAñadirGrupo opens the editor handled above, which saves Salsas.
                Pulsar(l.btnAñadirGrupo)
                ' frmEditarGrupo busca el grupo que acaba de grabar por el segundo en que lo grabó.
                Dim siguiente = Now.AddSeconds(1.1)
                ' Esperar polls until more than one second has passed, so Tapas is saved in a
                ' later second than Salsas and the editor's lookup cannot pick Salsas.
                Esperar(Function() Now > siguiente)
                ' frmListaGrupos is opened by btnAddCombinacion inside the Tapas editor. Checking
                ' Salsas and accepting adds it as Tapas' combination.
                AlAbrir(Of frmListaGrupos)(Sub(g)
                                               g.lvListado.Items.Cast(Of ListViewItem).Single(Function(i) i.SubItems(1).Text = "Salsas").Checked = True
                                               g.btnAceptar.PerformClick()
                                           End Sub)
                AlAbrir(Of frmEditarGrupo)(Sub(g)
                                               g.txtNombre.Text = "Tapas"
                                               g.chVisible.Checked = True
                                               g.BackColor = Color.Khaki
                                               Pulsar(g.btnAddCombinacion)
                                               Pulsar(g.btnAceptar)
                                           End Sub)
                Pulsar(l.btnAñadirGrupo)
                ' Al volver a abrir Tapas se ve su combinación.
                AlAbrir(Of frmEditarGrupo)(Sub(g)
                                               combinaciones.AddRange(g.lvCombinaciones.Items.Cast(Of ListViewItem).Select(Function(i) i.SubItems(1).Text))
                                               g.btnCerrar.PerformClick()
                                           End Sub)
                Elegir(l.lvGrupos, "Tapas", 1)
                Pulsar(l.btnModificarGrupo)
                Pulsar(l.btnCerrar)
            End Sub)
        AbrirConfiguracion(Function(c) c.btnProductos)

        Dim tapas = Consulta("SELECT * FROM alm_grupos WHERE concepto='Tapas'", bd).Rows(0)
        Assert.IsTrue(tapas("visible"))
        Assert.AreEqual(Color.Khaki.ToArgb(), CInt(tapas("color")))
        Assert.AreEqual({"Salsas"}, combinaciones.ToArray())
        ' The combination row links Tapas' id to Salsas' id in alm_grupos_combinaciones.
        Assert.AreEqual(Valor("SELECT id FROM alm_grupos WHERE concepto='Salsas'", bd),
                        Valor("SELECT idCombinacion FROM alm_grupos_combinaciones WHERE idGrupo=" & tapas("id"), bd))
    End Sub

    <Test>
    Public Sub ProductosNuevosYModificadosSeVendenDesdeLaPantallaPrincipalYElBorradoNo()
        ' Group Raciones is inserted directly, and its id is read with MAX(id) right after.
        Consulta("INSERT INTO alm_grupos (concepto, impresora, visible) VALUES ('Raciones', '', 1)", bd)
        Dim idGrupo As Integer = Valor("SELECT MAX(id) FROM alm_grupos", bd)
        AlAbrir(Of frmListaProductos)(
            Sub(l)
                ' Selecting Raciones first makes the new products belong to it.
                Elegir(l.lvGrupos, "Raciones", 1)
                ' Each entry is "name|price", split at the bar. Prices use a decimal comma, which
                ' is also how precio_venta prints in the assertion.
                For Each producto As String In {"Croquetas|6,50", "Bravas|4,00", "Borrar|1,00"}
                    AlAbrir(Of frmEditarProducto)(Sub(p)
                                                      p.txtNombre.Text = producto.Split("|")(0)
                                                      p.txtPrecio.Text = producto.Split("|")(1)
                                                      p.btnAceptar.PerformClick()
                                                  End Sub)
                    Pulsar(l.btnAñadirProducto)
                Next
                ' Handler for the editor that btnModificarProducto opens on Bravas, raising its
                ' price from 4,00 to 4,50.
                AlAbrir(Of frmEditarProducto)(Sub(p)
                                                  p.txtPrecio.Text = "4,50"
                                                  p.btnAceptar.PerformClick()
                                              End Sub)
                Elegir(l.lvProductos, "Bravas", 1)
                Pulsar(l.btnModificarProducto)
                AlAbrir(Of frmEditarProducto)(Sub(p) p.btnEliminar.PerformClick())
                AlAbrir(Of frmMensaje)(Sub(m) m.btnSi.PerformClick())
                Elegir(l.lvProductos, "Borrar", 1, True)
                Pulsar(l.btnCerrar)
            End Sub)
        AbrirConfiguracion(Function(c) c.btnProductos)

        ' ORDER BY orden gives creation order. The deleted Borrar is still there with papelera
        ' True.
        Dim productos = Consulta("SELECT concepto, precio_venta, tipoiva, papelera FROM alm_productos WHERE idgrupo=" & idGrupo & " ORDER BY orden", bd)
        Assert.AreEqual({"Croquetas 6,50 False", "Bravas 4,50 False", "Borrar 1,00 True"},
                        productos.Rows.Cast(Of DataRow).Select(Function(p) p("concepto") & " " & p("precio_venta") & " " & p("papelera")).ToArray())
        ' No VAT type is chosen in the editor, so every product takes the company's iva.
        Assert.IsTrue(productos.Rows.Cast(Of DataRow).All(Function(p) p("tipoiva") = RWEMPRESA("iva")))

        f.limpiarTodo()
        ' Orders Croquetas and Bravas at table B1 for Camarero from the main screen. Borrar must
        ' not appear among the product buttons.
        Pedir(f, idMesa, idCamarero, Valor("SELECT id FROM alm_productos WHERE concepto='Croquetas'", bd), Valor("SELECT id FROM alm_productos WHERE concepto='Bravas'", bd))
        Assert.That(f.pnProductos.Controls.OfType(Of Button).Select(Function(b) b.Text), Has.No.Member("Borrar"))
        ' The Cuenta button in pnPersonal produces the invoice, read back as the newest row of
        ' ing_facturas.
        Pulsar(Boton(f.pnPersonal, "Cuenta"))
        Dim factura = Consulta("SELECT * FROM ing_facturas ORDER BY id DESC LIMIT 1", bd).Rows(0)
        Dim lineas = Consulta("SELECT alm_productos.concepto, ing_facturaspartidas.precio FROM ing_facturaspartidas JOIN alm_productos ON alm_productos.id=ing_facturaspartidas.idProducto WHERE idfactura=" & factura("id") & " ORDER BY precio DESC", bd)
        Assert.AreEqual({"Croquetas 6,50", "Bravas 4,50"}, lineas.Rows.Cast(Of DataRow).Select(Function(p) p("concepto") & " " & p("precio")).ToArray())
        ' 6,50 + 4,50 = 11, so the invoice uses the modified Bravas price.
        Assert.AreEqual(11D, factura("importe"))
    End Sub

    ''' <summary>
    ''' Tries to save a product first without a name and then without a price.
    ''' </summary>
    <Test>
    Public Sub UnProductoSinNombreOSinPrecioNoSeGuarda()
        Dim abierto As Boolean
        AlAbrir(Of frmListaProductos)(
            Sub(l)
                AlAbrir(Of frmEditarProducto)(Sub(p)
                                                  ' First accept: price but no name. Second accept:
                                                  ' name but no price. Both must leave the editor
                                                  ' open.
                                                  p.txtPrecio.Text = "2,00"
                                                  p.btnAceptar.PerformClick()
                                                  p.txtNombre.Text = "Pan"
                                                  p.txtPrecio.Text = ""
                                                  p.btnAceptar.PerformClick()
                                                  abierto = p.Visible
                                                  p.btnCerrar.PerformClick()
                                              End Sub)
                Pulsar(l.btnAñadirProducto)
                Pulsar(l.btnCerrar)
            End Sub)
        AbrirConfiguracion(Function(c) c.btnProductos)

        ' Exactly two warnings, one per failed accept, since the SetUp emptied the message list.
        Assert.AreEqual(2, Mensajes.Where(Function(m) m = "Es necesario que ponga el nombre y el precio").Count())
        Assert.IsTrue(abierto)
        ' Neither Pan nor an empty-named product was written.
        Assert.AreEqual(0, CInt(Valor("SELECT COUNT(*) FROM alm_productos WHERE concepto='Pan' OR concepto=''", bd)))
    End Sub

    ''' <summary>
    ''' Creates client Hostal Sol with two delivery addresses, then reopens it to change one address
    ''' and the phone. It also opens the default client CLIENTES.
    ''' </summary>
    <Test>
    Public Sub UnClienteSeAñadeConSuDireccionDeRepartoYSeModifica()
        Dim repartos As Integer
        Dim porDefecto As String = ""
        AlAbrir(Of frmListadoClientes)(
            Sub(l)
                AlAbrir(Of frmEditarCliente)(Sub(c)
                                                 c.txtCif.Text = "B11111111"
                                                 c.txtNombreComercial.Text = "Hostal Sol"
                                                 c.txtNombre.Text = "Hostal Sol SL"
                                                 c.txtDireccion.Text = "Mayor"
                                                 c.txtNumero.Text = "3"
                                                 c.txtEmail.Text = "sol@example.com"
                                                 ' The address editor handler is registered inside
                                                 ' the client editor, before btnAñadirReparto opens
                                                 ' it.
                                                 AlAbrir(Of frmEditarLocalCliente)(Sub(r)
                                                                                       r.txtNombreComercial.Text = "Almacén"
                                                                                       r.txtDireccion.Text = "Sol"
                                                                                       r.txtNumero.Text = "7"
                                                                                       PulsarDireccion(r.txtVia, r.txtpais, r.txtEmail, r.txtTelefono, "almacen@example.com")
                                                                                       r.btnAceptar.PerformClick()
                                                                                   End Sub)
                                                 Pulsar(c.btnAñadirReparto)
                                                 ' Una dirección sin nombre comercial se guarda y sigue ahí al modificar el cliente.
                                                 AlAbrir(Of frmEditarLocalCliente)(Sub(r)
                                                                                       r.txtDireccion.Text = "Luna"
                                                                                       r.txtNumero.Text = "1"
                                                                                       r.btnAceptar.PerformClick()
                                                                                   End Sub)
                                                 Pulsar(c.btnAñadirReparto)
                                                 Pulsar(c.btnAceptar)
                                             End Sub)
                Pulsar(l.btnAñadir)
                AlAbrir(Of frmEditarCliente)(Sub(c)
                                                 repartos = c.lvReparto.Items.Count
                                                 AlAbrir(Of frmEditarLocalCliente)(Sub(r)
                                                                                       r.txtNumero.Text = "9"
                                                                                       r.btnAceptar.PerformClick()
                                                                                   End Sub)
                                                 Elegir(c.lvReparto, "Almacén", 1, True)
                                                 c.txtTelefono.Text = "912345678"
                                                 Pulsar(c.btnAceptar)
                                             End Sub)
                Elegir(l.lvListado, "Hostal Sol", 1, True)
                ' El cliente CLIENTES del primer arranque se abre como los demás.
                AlAbrir(Of frmEditarCliente)(Sub(c)
                                                 porDefecto = c.txtNombre.Text & " " & c.lvReparto.Items.Count
                                                 Pulsar(c.btnCerrar)
                                             End Sub)
                ' Finally closes the client list even if CLIENTES cannot be chosen, so no dialog
                ' stays open for the following tests.
                Try
                    Elegir(l.lvListado, "CLIENTES", 1, True)
                Finally
                    Pulsar(l.btnCerrar)
                End Try
            End Sub)
        AbrirConfiguracion(Function(c) c.btnClientes)

        Dim cliente = Consulta("SELECT * FROM ing_clientes WHERE cif='B11111111'", bd).Rows(0)
        Assert.AreEqual("912345678", cliente("telefono"))
        Assert.AreEqual("sol@example.com", cliente("email"))
        Dim locales = Consulta("SELECT nombrecomercial, direccion, numero, email FROM ing_clientes_locales WHERE idcliente=" & cliente("id") & " ORDER BY id", bd)
        ' The third row has no nombrecomercial and no email, hence the leading and trailing spaces
        ' in " Luna 1 ".
        Assert.AreEqual({"Hostal Sol Mayor 3 sol@example.com", "Almacén Sol 9 almacen@example.com", " Luna 1 "}, locales.Rows.Cast(Of DataRow).Select(Function(r) r(0) & " " & r(1) & " " & r(2) & " " & r(3)).ToArray())
        Assert.AreEqual(3, repartos)
        ' CLIENTES, created on first start, has exactly one local row.
        Assert.AreEqual("CLIENTES 1", porDefecto)
    End Sub

    <Test>
    Public Sub ElModeloDeImpresoraElegidoDaLaSecuenciaQueAbreElCajon()
        BorrarImpresos()
        Dim secuencia As String = ""
        EnHerramientas(Sub(h)
                           ' Clicking txtSecuenciaCajon opens frmListaImpresoras. Choosing TSP100
                           ' fills in that model's drawer sequence.
                           AlAbrir(Of frmListaImpresoras)(Sub(i) Elegir(i.lvListado, "TSP100", 1, True))
                           Raton(h.txtSecuenciaCajon, "Click")
                           secuencia = h.txtSecuenciaCajon.Text
                           Pulsar(h.btnProbarPortamonedas)
                           Pulsar(h.btnAceptar)
                       End Sub)

        ' The sequence is kept as comma-separated decimal byte values and saved in
        ' control.portamonedas.
        Assert.AreEqual("27,7,11,55,7", secuencia)
        Assert.AreEqual(secuencia, modConexionApp.consultar("SELECT portamonedas FROM control").Rows(0)(0))
        ' Jobs go to impresoras/predeterminada as .bin files. Two are expected, each holding
        ' exactly the five bytes of the sequence.
        Dim trabajos = Directory.GetFiles(Path.Combine(Carpeta, "impresoras", "predeterminada"), "*.bin")
        Assert.AreEqual(2, trabajos.Length)
        Assert.IsTrue(trabajos.All(Function(t) File.ReadAllBytes(t).SequenceEqual(New Byte() {27, 7, 11, 55, 7})))
    End Sub
End Class
