' Venta en las mesas desde la pantalla principal: abrir mesa, pedir (con combinación y media
' ración), dejarla pendiente y que la escucha de comandas la imprima en cocina, cuenta, cobro,
' cobro fraccionado, traspaso, eliminar, cajón y búsqueda de productos.
<TestFixture, Apartment(Threading.ApartmentState.STA)>
Public Class VentaEnMesas
    Private f As frmPrincipal
    Private bd As String
    Private Const Salon As String = "Terraza"
    ''' <summary>
    ''' Cajon() turns each drawer job into its bytes written as decimals joined by commas, so this
    ''' value must use that same form with no spaces. Both the drawer asserts compare against it as
    ''' text.
    ''' </summary>
    Private Const Secuencia As String = "27,112,0,25,250"
    ''' <summary>
    ''' Maps each product concept to its id and is filled once after the carta is inserted.
    ''' PedirPorNombre looks products up here by name. ToDictionary throws on a repeated concept, so
    ''' every concept in the carta, including the one in the papelera, must be unique.
    ''' </summary>
    Private ids As Dictionary(Of String, Integer)

    ' Carta, sala y personal mínimos; el primer plato se borró y se volvió a crear, así que su id
    ' (6) ya no es su orden (2). Después, en Herramientas: pedidos al mostrador (comandas a cocina),
    ' cajón y recibo en el cobro fraccionado.
    <OneTimeSetUp>
    Public Sub Preparar()
        ' Starts the fixture with no queued form handlers or pending messages, before the main
        ' form is created.
        Pantalla.Vaciar()
        f = Principal()
        ' Every Consulta, Valor and Lineas call in the fixture runs against this company database.
        bd = modConexionServer.bdEmpresaServer
        VaciarCarta(bd)
        ' Tiempo orden 2 is deleted and inserted again, so its id no longer equals its orden.
        ' Raciones therefore takes its idTiempo through a subquery on orden=2, not a fixed value.
        ' Salsas is hidden and has no printer; it is linked to Raciones as its combination.
        ' Calamares prints to freidora while its group prints to cocina. Agua con gas is inserted
        ' in the papelera.
        Dim sql = "DELETE FROM alm_tiempos WHERE orden=2;
INSERT INTO alm_tiempos (concepto, color, orden) VALUES ('PRIMER PLATO', '-60', 2);
INSERT INTO lcl_salones (nombre, orden) VALUES (@p0, 1);
INSERT INTO alm_grupos (concepto, idTiempo, impresora, orden, visible) VALUES ('Bebidas', 1, 'barra', 1, 1);
INSERT INTO alm_grupos (concepto, idTiempo, impresora, orden, visible) VALUES ('Raciones', (SELECT id FROM alm_tiempos WHERE orden=2), 'cocina', 2, 1);
INSERT INTO alm_grupos (concepto, impresora, orden, visible) VALUES ('Salsas', '', 3, 0);
INSERT INTO alm_grupos_combinaciones (idCombinacion, idGrupo) SELECT s.id, r.id FROM alm_grupos s, alm_grupos r WHERE s.concepto='Salsas' AND r.concepto='Raciones';
INSERT INTO alm_productos (idgrupo, concepto, abreviado, precio_venta, tipoiva, impresora, orden) SELECT id, 'Caña', 'CAÑA', 2, 'REDUCIDO', '', 1 FROM alm_grupos WHERE concepto='Bebidas';
INSERT INTO alm_productos (idgrupo, concepto, abreviado, precio_venta, tipoiva, impresora, orden) SELECT id, 'Agua', 'AGUA', 1.5, 'REDUCIDO', '', 2 FROM alm_grupos WHERE concepto='Bebidas';
INSERT INTO alm_productos (idgrupo, concepto, abreviado, precio_venta, tipoiva, impresora, orden, papelera) SELECT id, 'Agua con gas', 'GAS', 1.8, 'REDUCIDO', '', 3, 1 FROM alm_grupos WHERE concepto='Bebidas';
INSERT INTO alm_productos (idgrupo, concepto, abreviado, precio_venta, tipoiva, impresora, orden) SELECT id, 'Calamares', 'CALAM', 12, 'REDUCIDO', 'freidora', 1 FROM alm_grupos WHERE concepto='Raciones';
INSERT INTO alm_productos (idgrupo, concepto, abreviado, precio_venta, tipoiva, impresora, orden) SELECT id, 'Tortilla', 'TORT', 9, 'REDUCIDO', '', 2 FROM alm_grupos WHERE concepto='Raciones';
INSERT INTO alm_productos (idgrupo, concepto, abreviado, precio_venta, incremento_combinacion, tipoiva, impresora) SELECT id, 'Alioli', 'ALI', 0, 0.5, 'REDUCIDO', '' FROM alm_grupos WHERE concepto='Salsas';
INSERT INTO rrhh_personal (nombre, orden) VALUES ('Luis', 1), ('Marta', 2)"
        ' The salon name is passed as @p0 rather than written into the SQL text.
        Insertar(sql, Salon)
        ids = Consulta("SELECT concepto, id FROM alm_productos", bd).Rows.Cast(Of DataRow).ToDictionary(Function(r) CStr(r(0)), Function(r) CInt(r(1)))
        ' Takes the highest id as the salon just inserted.
        Dim idSalon = Valor("SELECT MAX(id) FROM lcl_salones", bd)
        ' Eight tables in two rows of four, 90 px apart. For example, i=6 gives x=20+90*((5) Mod
        ' 4)=110 and y=20+90*(5\4)=110. Each test works on its own tables, so tests don't see each
        ' other's mesas.
        For i = 1 To 8
            Insertar("INSERT INTO lcl_mesas (idsalon, idmesa, nombre, x, y) VALUES (@p0, 1, @p1, @p2, @p3)", idSalon, "Mesa " & i, 20 + 90 * ((i - 1) Mod 4), 20 + 90 * ((i - 1) \ 4))
        Next
        ' Turns on the four Herramientas settings the tests rely on and saves them with Aceptar:
        ' comandas sent to the kitchen, the drawer sequence, a receipt for each fraction of a
        ' split payment, and the counter ticket.
        EnHerramientas(Sub(h)
                         h.chPedidosMostrador.Checked = True
                         h.txtSecuenciaCajon.Text = Secuencia
                         h.chImprimirPagoFraccionado.Checked = True
                         h.chImprimirMostardor.Checked = True
                         Pulsar(h.btnAceptar)
                     End Sub)
    End Sub

    ' Las demás pruebas encuentran los ajustes de Herramientas como estaban.
    <OneTimeTearDown>
    Public Sub Restaurar()
        ' Undoes each of the four settings made in Preparar, in the same form, and saves them.
        EnHerramientas(Sub(h)
                         h.chPedidosMostrador.Checked = False
                         h.txtSecuenciaCajon.Text = ""
                         h.chImprimirPagoFraccionado.Checked = False
                         h.chImprimirMostardor.Checked = False
                         Pulsar(h.btnAceptar)
                     End Sub)
    End Sub

    <SetUp>
    Public Sub Limpiar()
        ' Runs before every test. Several asserts take Impresos().Single() or expect an exact list
        ' from Cajon(), so they need no jobs from earlier tests.
        Pantalla.Vaciar()
        BorrarImpresos()
    End Sub

    <Test>
    Public Sub MesaConPedidoQueLaCocinaImprime()
        ' The plan paints a free mesa Transparent; once it is opened, lbMesa shows green.
        Assert.AreEqual(Color.Transparent, AbrirMesa("Mesa 1"))
        Assert.AreEqual("Salon: " & Salon & " - Mesa: Mesa 1", f.lbMesa.Text)
        Assert.AreEqual(Color.Green, f.lbMesa.BackColor)
        ' "Calamares+Alioli" adds the ration with its alioli combination. The two cañas become one
        ' line with quantity 2.
        PedirPorNombre("Caña", "Caña", "Agua", "Calamares+Alioli")
        ' Media ración de calamares con alioli; el agua se quita.
        Pantalla.AlAbrir(Of frmCantidadProducto)(Sub(c)
                                                     c.txtCantidad.Text = "0,5"
                                                     Pulsar(c.btnAceptar)
                                                 End Sub)
        PulsarLinea("Calamares")
        ' The second frmCantidadProducto belongs to the Agua line. Borrar línea asks for
        ' confirmation, so frmMensaje is answered Sí.
        Pantalla.AlAbrir(Of frmCantidadProducto)(Sub(c) Pulsar(c.btnBorrarLinea))
        Pantalla.AlAbrir(Of frmMensaje)(Sub(m) Pulsar(m.btnSi))
        PulsarLinea("Agua")
        ' 10,25 = two cañas at 2,00 (4,00) plus half a ration of calamares with alioli, (12 + 0,5
        ' increment) × 0,5 = 6,25.
        Assert.AreEqual("10,25", f.lbTotal.Text)
        DejarPendiente("Luis")

        Dim mesa = Consulta("SELECT estado, idFactura FROM lcl_mesas WHERE nombre='Mesa 1'", bd).Rows(0)
        Assert.AreEqual("PENDIENTE", mesa("estado"))
        Dim calamares = Lineas(mesa("idFactura")).Single(Function(l) l("concepto") = "Calamares")
        Assert.AreEqual(0.5D, calamares("cantidad"))
        Assert.AreEqual(6.25D, calamares("total"))
        ' 2 is the orden of PRIMER PLATO, not its id, which Preparar made different.
        Assert.AreEqual(2, calamares("tiempo"))
        Assert.AreEqual("Alioli", calamares("comentarios"))

        ' La escucha de comandas del maestro manda cada línea a la impresora de su grupo y a la de
        ' su producto, y las marca impresas sin perder la media ración.
        Dim comanda = Function(impresora As String) Impresos(impresora).FirstOrDefault(Function(t) t.Contains("prmMesa = Mesa: Mesa 1"))
        ' The comanda listener works in the background, so the test polls with a 30 limit instead
        ' of reading the jobs at once. Calamares must reach both cocina (its group's printer) and
        ' freidora (its own).
        Assert.IsTrue(Esperar(Function() {"cocina", "freidora", "barra"}.All(Function(i) comanda(i) IsNot Nothing), 30))
        StringAssert.Contains("Informe: rptComandaTiempos", comanda("cocina"))
        ' A comanda line reads cantidad | concepto | comentarios | impresora | tiempo, and the
        ' half ration prints as 0,50.
        StringAssert.Contains("0,50 | Calamares | Alioli | cocina | PRIMER PLATO", comanda("cocina"))
        StringAssert.Contains("0,50 | Calamares | Alioli | freidora | PRIMER PLATO", comanda("freidora"))
        StringAssert.Contains("2,00 | Caña |  | barra | BEBIDA", comanda("barra"))
        ' A line counts as printed when impresos equals its cantidad, so the half ration must keep
        ' 0,5 in both fields.
        Assert.IsTrue(Esperar(Function() Lineas(mesa("idFactura")).All(Function(l) l("impresos") = l("cantidad")), 30))
        Assert.AreEqual({"Agua", "Calamares", "Caña"}, Lineas(mesa("idFactura")).Select(Function(l) l("concepto")).ToArray())
    End Sub

    <Test>
    Public Sub CuentaNumeraLaFacturaYImprimeElTique()
        MesaPendiente("Mesa 2", "Luis", "Caña", "Tortilla")
        ' A PENDIENTE mesa is drawn in red on the plan.
        Assert.AreEqual(Color.Red, AbrirMesa("Mesa 2"))
        Assert.AreEqual(Color.Red, f.lbMesa.BackColor)
        Personal("Marta")
        ' Cuenta moves the mesa to CUENTA and gives the factura its number.
        Pulsar(Boton(f.pnPersonal, "Cuenta"))

        Dim mesa = Consulta("SELECT estado, idFactura FROM lcl_mesas WHERE nombre='Mesa 2'", bd).Rows(0)
        Assert.AreEqual("CUENTA", mesa("estado"))
        Dim numero = Valor("SELECT numero FROM ing_facturas WHERE id=" & mesa("idFactura"), bd)
        Assert.Greater(numero, 0)
        Dim tique = Impresos().Single()
        ' Carriage returns are stripped so the report name can be matched followed by a bare LF.
        StringAssert.Contains("Informe: rptFactura" & vbLf, tique.Replace(vbCr, ""))
        StringAssert.Contains("prmNumero = " & numero, tique)
        StringAssert.Contains("prmSalonMesa = Salon: " & Salon & "  Mesa: Mesa 2", tique)
        StringAssert.Contains("| Tortilla | 9,00 |", tique)
        ' 11,00 = Caña 2,00 + Tortilla 9,00.
        StringAssert.Contains("prmTotal = 11,00", tique)
        ' Con un cliente en la factura, la cuenta sale con sus datos y el mismo número.
        Consulta("INSERT INTO ing_clientes (nombre, apellido1, apellido2, cif) VALUES ('Eva', 'Gil', '', 'B11111111')", bd)
        Consulta("UPDATE ing_facturas SET idcliente=(SELECT MAX(id) FROM ing_clientes) WHERE id=" & mesa("idFactura"), bd)
        BorrarImpresos()
        ' With a client on the factura, the mesa now shows yellow.
        Assert.AreEqual(Color.Yellow, AbrirMesa("Mesa 2"))
        Assert.AreEqual(Color.Yellow, f.lbMesa.BackColor)
        Personal("Marta")
        Pulsar(Boton(f.pnPersonal, "Cuenta"))
        tique = Impresos().Single()
        StringAssert.Contains("Informe: rptFacturaDatos", tique)
        StringAssert.Contains("prmNombreCliente = Eva Gil", tique)
        StringAssert.Contains("prmNumero = " & numero, tique)
    End Sub

    <Test>
    Public Sub CobrarEnEfectivoConCambioYConTarjeta()
        MesaPendiente("Mesa 3", "Luis", "Caña", "Tortilla")
        Dim idFactura = Valor("SELECT idFactura FROM lcl_mesas WHERE nombre='Mesa 3'", bd)
        AbrirMesa("Mesa 3")
        Personal("Luis")
        Dim cambio = ""
        ' The handler reads the change shown after the 20 € button: 20 − 11,00 = 9,00.
        Pantalla.AlAbrir(Of frmCobrar)(Sub(c)
                                           Pulsar(c.btn20e)
                                           cambio = c.txtDevolucion.Text
                                           Pulsar(c.btnAceptar)
                                       End Sub)
        Pulsar(Boton(f.pnPersonal, "Cobrar"))
        Assert.AreEqual("9,00", cambio)
        Assert.AreEqual("COBRADO", Valor("SELECT estado FROM ing_facturas WHERE id=" & idFactura, bd))
        Dim cobro = Consulta("SELECT cobrado, formaCobro FROM ing_facturascobros WHERE idfactura=" & idFactura, bd).Rows(0)
        Assert.AreEqual(11D, cobro("cobrado"))
        Assert.AreEqual("EFECTIVO", cobro("formaCobro"))
        ' El tique de venta de la mesa pendiente sale con el número y la hora que la factura toma al cobrarla.
        Dim factura = Consulta("SELECT numero, hora FROM ing_facturas WHERE id=" & idFactura, bd).Rows(0)
        ' The ticket must carry the numero and hora that the factura has in the database after the
        ' cobro.
        StringAssert.Contains("prmNumero = " & factura("numero") & vbLf & "prmFechaHora = " & factura("hora") & "  ", Impresos().Single(Function(t) t.StartsWith("Informe: rptFactura")).Replace(vbCr, ""))
        ' A fully paid mesa is left with an empty estado.
        Assert.AreEqual("", Valor("SELECT estado FROM lcl_mesas WHERE nombre='Mesa 3'", bd))
        ' Paying in cash opens the drawer with the configured sequence.
        Assert.That(Cajon(), Has.Some.EqualTo(Secuencia))

        MesaPendiente("Mesa 3", "Marta", "Agua")
        idFactura = Valor("SELECT idFactura FROM lcl_mesas WHERE nombre='Mesa 3'", bd)
        AbrirMesa("Mesa 3")
        Personal("Marta")
        Pantalla.AlAbrir(Of frmCobrar)(Sub(c)
                                           Pulsar(c.btnTarjeta)
                                           Pulsar(c.btnAceptar)
                                       End Sub)
        Pulsar(Boton(f.pnPersonal, "Cobrar"))
        Assert.AreEqual("COBRADO", Valor("SELECT estado FROM ing_facturas WHERE id=" & idFactura, bd))
        Assert.AreEqual("TARJETA", Valor("SELECT formaCobro FROM ing_facturascobros WHERE idfactura=" & idFactura, bd))

        ' Un pago a cuenta (5 € e Intro) deja la mesa pendiente y sus líneas sin cobrar.
        MesaPendiente("Mesa 3", "Luis", "Tortilla")
        idFactura = Valor("SELECT idFactura FROM lcl_mesas WHERE nombre='Mesa 3'", bd)
        AbrirMesa("Mesa 3")
        Personal("Luis")
        ' Enter (ChrW(13)) on txtCobro pays 5 € toward the 9,00 tortilla. Because that is short of
        ' the total, the mesa stays PENDIENTE and no line's cobrados goes up.
        Pantalla.AlAbrir(Of frmCobrar)(Sub(c)
                                           c.txtCobro.Text = "5"
                                           Raton(c.txtCobro, "KeyPress", New KeyPressEventArgs(ChrW(13)))
                                       End Sub)
        Pulsar(Boton(f.pnPersonal, "Cobrar"))
        Assert.AreEqual(5D, Valor("SELECT cobrado FROM ing_facturascobros WHERE idfactura=" & idFactura, bd))
        Assert.AreEqual("PENDIENTE", Valor("SELECT estado FROM lcl_mesas WHERE nombre='Mesa 3'", bd))
        Assert.AreEqual(0D, Valor("SELECT SUM(cobrados) FROM ing_facturaspartidas WHERE idfactura=" & idFactura, bd))
    End Sub

    <Test>
    Public Sub CobroFraccionadoConReciboHastaCerrarLaCuenta()
        MesaPendiente("Mesa 4", "Luis", "Caña", "Caña", "Tortilla")
        Dim idFactura = Valor("SELECT idFactura FROM lcl_mesas WHERE nombre='Mesa 4'", bd)
        AbrirMesa("Mesa 4")
        ' Tortilla y media: pasa una unidad por clic y la última media con lo que tiene, y vuelve entera.
        Pantalla.AlAbrir(Of frmCantidadProducto)(Sub(c)
                                                     c.txtCantidad.Text = "1,5"
                                                     Pulsar(c.btnAceptar)
                                                 End Sub)
        PulsarLinea("Tortilla")
        Personal("Luis")
        Dim partes As New List(Of String)
        Pantalla.AlAbrir(Of frmFraccionarCobro)(
            Sub(fr)
                ' Primero la tortilla con tarjeta, luego el resto en efectivo.
                Pantalla.AlAbrir(Of frmCobrar)(Sub(c)
                                                   Pulsar(c.btnTarjeta)
                                                   Pulsar(c.btnAceptar)
                                               End Sub)
                Pantalla.AlAbrir(Of frmCobrar)(Sub(c)
                                                   Pulsar(c.btn5e)
                                                   Pulsar(c.btnAceptar)
                                               End Sub)
                ' SubItems(2) holds the concept in both the nota and devolución lists.
                Dim tortilla = Sub(lista As ListView)
                                   lista.Items.Cast(Of ListViewItem).First(Function(i) i.SubItems(2).Text = "Tortilla").Selected = True
                                   Pulsar(lista)
                               End Sub
                ' One click moves one tortilla unit to devolución. Clicking it there brings the
                ' whole line back, so lbCuenta is again 17,50.
                tortilla(fr.lvNota)
                tortilla(fr.lvDevolucion)
                partes.Add(fr.lbCuenta.Text)
                ' Two clicks move 1 and then the remaining 0,5, so lbCobro is 1,5 × 9,00 = 13,50.
                tortilla(fr.lvNota)
                tortilla(fr.lvNota)
                partes.Add(fr.lbCobro.Text)
                ' Charging the 13,50 by card leaves 4,00 on the account, the two cañas.
                Pulsar(fr.btnDevolver)
                partes.Add(fr.lbCuenta.Text)
                Pulsar(fr.btnTodoTiket)
                Pulsar(fr.btnDevolver)
            End Sub)
        ' The split-payment button has no text; it is found as the blank button on the same row as
        ' Cobrar.
        Dim fraccionar = f.pnPersonal.Controls.OfType(Of Button).Single(Function(b) b.Text = "" AndAlso b.Top = Boton(f.pnPersonal, "Cobrar").Top)
        Pulsar(fraccionar)
        ' In order, the expected values are the account after the round trip, the portion charged,
        ' and what remained.
        Assert.AreEqual({"17,50", "13,50", "4,00"}, partes)
        ' Zero means every queued handler, including both frmCobrar ones, was used.
        Assert.AreEqual(0, Pantalla.Pendientes)

        Dim cobros = Consulta("SELECT cobrado, formaCobro FROM ing_facturascobros WHERE idfactura=" & idFactura & " ORDER BY id", bd)
        ' The cash cobro records 4,00 even though 5 € was handed over.
        Assert.AreEqual({13.5D, 4D}, cobros.Rows.Cast(Of DataRow).Select(Function(r) r("cobrado")).ToArray())
        Assert.AreEqual({"TARJETA", "EFECTIVO"}, cobros.Rows.Cast(Of DataRow).Select(Function(r) r("formaCobro")).ToArray())
        Assert.AreEqual("COBRADO", Valor("SELECT estado FROM ing_facturas WHERE id=" & idFactura, bd))
        Assert.AreEqual("", Valor("SELECT estado FROM lcl_mesas WHERE nombre='Mesa 4'", bd))
        Dim recibos = Impresos().Where(Function(t) t.Contains("Informe: rptRecibo")).ToList()
        ' One receipt per fraction, because chImprimirPagoFraccionado is on.
        Assert.AreEqual(2, recibos.Count)
        StringAssert.Contains("1,50 | Tortilla | 9,00 | 13,50", recibos(0))
        StringAssert.Contains("| Caña | 2,00 | 4,00", recibos(1))
    End Sub

    <Test>
    Public Sub TraspasarAMesaLibreYJuntarConUnaPendiente()
        MesaPendiente("Mesa 5", "Luis", "Caña", "Tortilla")
        Dim idFactura = Valor("SELECT idFactura FROM lcl_mesas WHERE nombre='Mesa 5'", bd)
        ' Moving to a free mesa carries the same factura over and frees the origin.
        Traspasar("Mesa 5", "Mesa 6")
        Assert.AreEqual("", Valor("SELECT estado FROM lcl_mesas WHERE nombre='Mesa 5'", bd))
        Dim destino = Consulta("SELECT estado, idFactura FROM lcl_mesas WHERE nombre='Mesa 6'", bd).Rows(0)
        Assert.AreEqual("PENDIENTE", destino("estado"))
        Assert.AreEqual(idFactura, destino("idFactura"))

        MesaPendiente("Mesa 7", "Marta", "Caña")
        Dim idFacturaDestino = Valor("SELECT idFactura FROM lcl_mesas WHERE nombre='Mesa 7'", bd)
        ' Moving onto a mesa that already has a cuenta asks to join them, so Sí is queued before
        ' the traspaso.
        Pantalla.AlAbrir(Of frmMensaje)(Sub(m) Pulsar(m.btnSi))
        Traspasar("Mesa 6", "Mesa 7")
        Assert.AreEqual("", Valor("SELECT estado FROM lcl_mesas WHERE nombre='Mesa 6'", bd))
        Assert.AreEqual(idFacturaDestino, Valor("SELECT idFactura FROM lcl_mesas WHERE nombre='Mesa 7'", bd))
        ' After joining, the origin factura is deleted and its lines are merged into the
        ' destination: the cañas add up to 2 and the tortilla keeps 1.
        Assert.AreEqual(0, CInt(Valor("SELECT COUNT(*) FROM ing_facturas WHERE id=" & idFactura, bd)))
        Dim juntas = Lineas(idFacturaDestino)
        Assert.AreEqual({"Caña", "Tortilla"}, juntas.Select(Function(r) r("concepto")).ToArray())
        Assert.AreEqual({2D, 1D}, juntas.Select(Function(r) r("cantidad")).ToArray())
    End Sub

    <Test>
    Public Sub EliminarLaCuentaDeUnaMesa()
        MesaPendiente("Mesa 8", "Luis", "Agua")
        Dim idFactura = Valor("SELECT idFactura FROM lcl_mesas WHERE nombre='Mesa 8'", bd)
        AbrirMesa("Mesa 8")
        ' Abierta otra vez con su cuenta ya en pantalla, se sigue pudiendo eliminar y traspasar.
        AbrirMesa("Mesa 8")
        ' Opening the mesa a second time with its cuenta already on screen must still show
        ' Eliminar and Traspaso.
        Assert.IsTrue(f.btnEliminar.Visible AndAlso f.btnTraspasoMesa.Visible)
        Pantalla.AlAbrir(Of frmMensaje)(Sub(m) Pulsar(m.btnSi))
        Pulsar(f.btnEliminar)
        Assert.AreEqual(0, CInt(Valor("SELECT COUNT(*) FROM ing_facturas WHERE id=" & idFactura, bd)))
        Dim mesa = Consulta("SELECT estado, idFactura FROM lcl_mesas WHERE nombre='Mesa 8'", bd).Rows(0)
        Assert.AreEqual("", mesa("estado"))
        ' Deleting leaves the mesa with no factura (0) and the screen title back at "Cuenta".
        Assert.AreEqual(0, mesa("idFactura"))
        Assert.AreEqual("Cuenta", f.lbMesa.Text)
    End Sub

    <Test>
    Public Sub AbrirElCajonDesdeLaPantalla()
        Pulsar(f.btnCajon)
        ' One press is expected to leave two drawer jobs, each with the configured sequence.
        Assert.AreEqual({Secuencia, Secuencia}, Cajon())
    End Sub

    <Test>
    Public Sub BuscarUnProductoPorParteDelNombre()
        ' Types "AG" on the keyboard that the click on lbTituloProductos opens.
        Pantalla.AlAbrir(Of frmTecladoAlfabetico)(Sub(t)
                                                      Pulsar(t.btnA)
                                                      Pulsar(t.btnG)
                                                      Pulsar(t.btnEnter)
                                                  End Sub)
        Pulsar(f.lbTituloProductos)
        ' El agua con gas está en la papelera: no sale.
        Dim productos = f.pnProductos.Controls.OfType(Of Button).Select(Function(b) b.Text).ToArray()
        ' Agua con gas also contains "ag" but is in the papelera, so only the Grupos button and
        ' AGUA remain.
        Assert.AreEqual({"Grupos", "AGUA"}, productos)
        Pulsar(Boton(f.pnProductos, "AGUA"))
        Assert.AreEqual("Agua", f.lvNota.Items(0).SubItems(2).Text)
        ' Clears the nota so the Agua line is not left on the shared main form.
        Pulsar(f.btnReset)
    End Sub

    ' ---- Lo que hace el usuario en la pantalla principal ----

    ' Abre la mesa desde el plano del salón; devuelve el color con que el plano la pintaba.
    Private Function AbrirMesa(mesa As String) As Color
        ' The color is read from the label's parent panel before the click opens the mesa.
        Dim color As Color
        Pantalla.AlAbrir(Of frmSalon)(Sub(s)
                                          color = EtiquetaMesa(s, mesa).Parent.BackColor
                                          Pulsar(EtiquetaMesa(s, mesa))
                                      End Sub)
        ' The frmSalon handler must already be queued when this button opens the plan.
        Pulsar(Boton(f.pnSalones, Salon))
        Return color
    End Function

    Private Function EtiquetaMesa(s As frmSalon, mesa As String) As Label
        ' Mesa labels sit inside the controls placed on pbPlano, one level down. First throws if
        ' no label has that name.
        Return s.pbPlano.Controls.Cast(Of Control).SelectMany(Function(p) p.Controls.OfType(Of Label)).First(Function(l) l.Text = mesa)
    End Function

    ' Pide en la mesa abierta los productos por su nombre. Las raciones llevan combinaciones:
    ' "Calamares+Alioli" la añade con alioli.
    Private Sub PedirPorNombre(ParamArray productos As String())
        For Each producto As String In productos
            ' partes(0) is the product and partes(1), if present, the combination to add.
            Dim partes = producto.Split("+"c)
            ' Only these rations open frmCombinacionesProductos, so its handler is queued just for
            ' them and before Pedir opens it. Otherwise it would be left for another form.
            If {"Calamares", "Tortilla"}.Contains(partes(0)) Then
                Pantalla.AlAbrir(Of frmCombinacionesProductos)(Sub(c)
                                                                   If partes.Length > 1 Then Pulsar(Boton(c.pnCombinacion, partes(1)))
                                                                   Pulsar(c.btnAñadirProducto)
                                                                   Pulsar(c.btnCerrar)
                                                               End Sub)
            End If
            ' The id comes from the map built in Preparar, so the name must match the concept
            ' exactly.
            Pedir(f, 0, 0, ids(partes(0)))
        Next
    End Sub

    Private Sub PulsarLinea(concepto As String)
        ' Clears the selection first so that only the target line is selected when the list is
        ' clicked.
        f.lvNota.SelectedItems.Clear()
        f.lvNota.Items.Cast(Of ListViewItem).First(Function(i) i.SubItems(2).Text = concepto).Selected = True
        Pulsar(f.lvNota)
    End Sub

    Private Sub Personal(nombre As String)
        Pulsar(Boton(f.pnPersonal, nombre))
    End Sub

    Private Sub DejarPendiente(camarero As String)
        Personal(camarero)
        Pulsar(Boton(f.pnPersonal, "Hacer pedido"))
    End Sub

    ''' <summary>
    ''' Opens the mesa, orders, and presses Hacer pedido on behalf of the waiter, leaving the mesa
    ''' PENDIENTE.
    ''' </summary>
    Private Sub MesaPendiente(mesa As String, camarero As String, ParamArray productos As String())
        AbrirMesa(mesa)
        PedirPorNombre(productos)
        DejarPendiente(camarero)
    End Sub

    Private Sub Traspasar(origen As String, destino As String)
        AbrirMesa(origen)
        ' Both handlers are queued before the press: first frmTraspasoMesa picks the salon, then
        ' frmSalon picks the destination mesa.
        Pantalla.AlAbrir(Of frmTraspasoMesa)(Sub(t) Pulsar(Boton(t.pnSalones, Salon)))
        Pantalla.AlAbrir(Of frmSalon)(Sub(s) Pulsar(EtiquetaMesa(s, destino)))
        Pulsar(f.btnTraspasoMesa)
    End Sub

    ' Líneas guardadas de una factura, por producto.
    Private Function Lineas(idFactura As Object) As DataRow()
        ' Ordered by concept, so tests compare arrays in alphabetical order, e.g. Agua, Calamares,
        ' Caña.
        Return Consulta("SELECT p.concepto, l.cantidad, l.impresos, l.total, l.tiempo, l.comentarios FROM ing_facturaspartidas l JOIN alm_productos p ON p.id=l.idProducto WHERE l.idfactura=" & idFactura & " ORDER BY p.concepto", bd).Rows.Cast(Of DataRow).ToArray()
    End Function

    ' Secuencias que recibió el cajón (trabajos .bin del sustituto de clsAbrirCajon).
    Private Function Cajon() As String()
        ' Drawer jobs are read as .bin files anywhere under the impresoras folder.
        Dim impresoras = Path.Combine(Carpeta, "impresoras")
        If Not Directory.Exists(impresoras) Then Return {}
        ' Files are sorted by path, and each file's bytes are joined with commas; bytes 27 and 112
        ' become "27,112".
        Return Directory.GetFiles(impresoras, "*.bin", SearchOption.AllDirectories).OrderBy(Function(x) x).
            Select(Function(x) String.Join(",", File.ReadAllBytes(x))).ToArray()
    End Function
End Class
