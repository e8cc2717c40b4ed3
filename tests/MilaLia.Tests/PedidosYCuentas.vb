' Pedidos para llevar y cuentas pedidas desde otro terminal, con los pedidos de mostrador (base
' local) y los pedidos para llevar (empresa) activados; la escucha de comandas del terminal maestro
' corre en segundo plano desde el arranque y mira cada 5 segundos.
<TestFixture, Apartment(Threading.ApartmentState.STA)>
Public Class PedidosYCuentas
    ''' <summary>
    ''' The main screen shared by every test in the fixture. Orders from earlier tests stay pending,
    ''' so the tests compare against counts taken at run time rather than fixed totals.
    ''' </summary>
    Private f As frmPrincipal

    <OneTimeSetUp>
    Public Sub ActivarPedidos()
        f = Preparar()
        ' Both flags are switched on before any test runs. Counter orders live in the local
        ' control table and takeaway orders in the shared company table.
        Activar(True)
    End Sub

    <OneTimeTearDown>
    Public Sub DesactivarPedidos()
        ' Both flags are always switched off here, whatever their values were before the fixture
        ' started.
        Activar(False)
    End Sub

    Private Sub Activar(si As Boolean)
        ' Concatenating the Boolean writes the literal True or False into the SQL, and MySQL
        ' accepts either as a boolean value.
        modConexionApp.execSql("UPDATE control SET pedidosMostrador=" & si)
        Consulta("UPDATE empresas SET pedidos_llevar=" & si, "gtd_comun")
        ' Recargar rereads the control row and calls cargarEmpresa, so the open screen picks up
        ' the new flags without being reopened.
        Recargar(f)
    End Sub

    ''' <summary>Pide sin mesa y lo guarda como pedido para llevar de nombre; da el id del pedido.</summary>
    Private Function NuevoPedido(nombre As String, ParamArray productos() As Integer) As Integer
        ' Table id 0 means a sale without a table. Choosing the first staff member leaves the
        ' payment buttons visible, including "Pedido para llevar".
        Pedir(f, 0, Personal(0), productos)
        ' The handler is queued before the click that opens the takeaway form. It fills in the
        ' name, phone and comment, then accepts.
        Pantalla.AlAbrir(Of frmPedidosLlevar)(Sub(p)
                                                  p.txtNombre.Text = nombre
                                                  p.txtTelefono.Text = "600123456"
                                                  p.txtComentarios.Text = "Recoge a las 9"
                                                  Pulsar(p.btnAceptar)
                                              End Sub)
        Pulsar(Boton(f.pnPersonal, "Pedido para llevar"))
        ' The new order is found as the highest id in ing_pedidos. This works only while no other
        ' order is inserted between the click and this query.
        Return CInt(Valor("SELECT MAX(id) FROM ing_pedidos", Bd))
    End Function

    Private Function Pendientes() As String
        ' A hidden counter means no pending orders, so it reports "0". Callers can then compare it
        ' as text with COUNT(*).
        Return If(f.lbNumPedidos.Visible, f.lbNumPedidos.Text, "0")
    End Function

    <Test>
    Public Sub PedidoParaLlevarGuardaElPedidoYSuCuenta()
        ' Two units of Producto(1). Their bill must total 8, which is 2 × 4: one Producto(0) bills
        ' 2.50 and the pair used in the last test totals 6.50.
        Dim id = NuevoPedido("Ana", Producto(1), Producto(1))

        Dim pedido = Consulta("SELECT idpersonal, fecha, nombre, telefono, comentarios FROM ing_pedidos WHERE id=" & id, Bd).Rows(0)
        ' The row is compared item by item, so fecha must hold only the date to equal Date.Today.
        Assert.AreEqual(New Object() {Personal(0), Date.Today, "Ana", "600123456", "Recoge a las 9"}, pedido.ItemArray)
        Dim cuenta = Consulta("SELECT numero, idmesa, importe FROM ing_facturas WHERE idpedido=" & id, Bd).Rows.Cast(Of DataRow).Single()
        ' Number 0 means the bill is not yet numbered, table 0 means no table, and the amount is 8
        ' for the two units.
        Assert.AreEqual({0, 0, 8}, cuenta.ItemArray)
        ' After saving, the screen is left with no current order.
        Assert.AreEqual("0", f.lbIdPedido.Text)
        ' The counter equals every row in ing_pedidos because the orders from earlier tests in the
        ' fixture are still pending.
        Assert.AreEqual(Valor("SELECT COUNT(*) FROM ing_pedidos", Bd).ToString, Pendientes())
    End Sub

    <Test>
    Public Sub PedidoSinNombreSeRechazaYCancelarloNoGuardaNada()
        ' Both counts are joined into one string so a single assertion proves that neither table
        ' grew.
        Dim antes = Valor("SELECT COUNT(*) FROM ing_pedidos", Bd) & " " & Valor("SELECT COUNT(*) FROM ing_facturas", Bd)
        Pantalla.Vaciar()
        Pedir(f, 0, Personal(0), Producto(0))
        Dim seguiaAbierto As Boolean
        ' The first accept has an empty name, so the form must still be visible afterwards.
        ' Closing it then abandons the order.
        Pantalla.AlAbrir(Of frmPedidosLlevar)(Sub(p)
                                                  Pulsar(p.btnAceptar)
                                                  seguiaAbierto = p.Visible
                                                  Pulsar(p.btnCerrar)
                                              End Sub)
        Pulsar(Boton(f.pnPersonal, "Pedido para llevar"))

        Assert.Contains("Es necesario que ponga el Nombre", Pantalla.Mensajes)
        Assert.IsTrue(seguiaAbierto)
        Assert.AreEqual("0", f.lbIdPedido.Text)
        Assert.AreEqual(antes, Valor("SELECT COUNT(*) FROM ing_pedidos", Bd) & " " & Valor("SELECT COUNT(*) FROM ing_facturas", Bd))
        ' The note still holds the unsaved line, and the next test works on the same screen, so it
        ' is reset here.
        Pulsar(f.btnReset)
    End Sub

    <Test>
    Public Sub ElMaestroImprimeElPedidoEnCocinaYLoDaPorImpreso()
        ' The printer folders are emptied so that the Single below can only match this order's
        ' ticket.
        BorrarImpresos()
        Dim id = NuevoPedido("Luisa", Producto(0))
        Dim idFactura = Valor("SELECT id FROM ing_facturas WHERE idpedido=" & id, Bd)

        ' This polls until the background listener has marked every line of this bill as printed,
        ' meaning impresos equals cantidad.
        Assert.IsTrue(Esperar(Function() Valor("SELECT COUNT(*) FROM ing_facturaspartidas WHERE impresos<>cantidad AND idfactura=" & idFactura, Bd) = 0))
        ' Single fails if the kitchen printer got this order twice or not at all.
        Dim ticket = Impresos("cocina").Single(Function(t) t.Contains("prmNombre = Luisa"))
        StringAssert.Contains("Informe: rptPedidoTiempos", ticket)
        StringAssert.Contains("prmComentarios = Recoge a las 9", ticket)
        StringAssert.Contains("| Caña |", ticket)
    End Sub

    <Test>
    Public Sub ListaDePedidosRecuperaUnoParaCobrarloYBorraOtro()
        Dim idCobrar = NuevoPedido("Pepe", Producto(0))
        Dim idBorrar = NuevoPedido("Rosa", Producto(1))
        Dim antes = CInt(Pendientes())
        Pantalla.AlAbrir(Of frmListadoPedidosLlevar)(Sub(l)
                                                         Elegir(l.lvPedidos, idBorrar)
                                                         Pulsar(l.btnEliminar)
                                                         Elegir(l.lvPedidos, idCobrar)
                                                         Pulsar(l.btnRecuperar)
                                                     End Sub)
        ' This answers Yes to the confirmation that follows the recovery.
        Pantalla.AlAbrir(Of frmMensaje)(Sub(m) Pulsar(m.btnSi))
        Pulsar(f.btnPedidos)

        ' The recovered order loads onto the main screen, labelled with its name on cyan, with its
        ' single line.
        Assert.AreEqual("Pedido: Pepe", f.lbMesa.Text)
        Assert.AreEqual(Color.Cyan, f.lbMesa.BackColor)
        Assert.AreEqual(1, f.lvNota.Items.Count)
        ' Only the deleted order has left the counter. The recovered one still counts until it is
        ' paid.
        Assert.AreEqual((antes - 1).ToString, Pendientes())
        ' Choosing the second staff member brings up the Cobrar button.
        Pulsar(Boton(f.pnPersonal, Personal(1)))
        Cobrar(f)

        Assert.AreEqual((antes - 2).ToString, Pendientes())
        ' Deleting an order and charging it both remove its row from ing_pedidos.
        Assert.AreEqual(0, Valor("SELECT COUNT(*) FROM ing_pedidos WHERE id IN (" & idCobrar & ", " & idBorrar & ")", Bd))
        ' Deleting removes the order's bill too, while charging keeps the bill.
        Assert.AreEqual(0, Valor("SELECT COUNT(*) FROM ing_facturas WHERE idpedido=" & idBorrar, Bd))
        Dim cobrada = Consulta("SELECT estado, numero<>0, importe FROM ing_facturas WHERE idpedido=" & idCobrar, Bd).Rows(0)
        ' In MySQL, numero<>0 gives 1. The amount 2.5 is the single Producto(0).
        Assert.AreEqual({"COBRADO", 1, 2.5}, cobrada.ItemArray)
    End Sub

    <Test>
    Public Sub CuentaPedidaDesdeOtroTerminalSeNumeraPasaACuentaYSeImprime()
        BorrarImpresos()
        Pedir(f, Mesa(1), Personal(1), Producto(0), Producto(1))
        ' Sending the order gives the table a bill, whose id lcl_mesas then holds.
        Pulsar(Boton(f.pnPersonal, "Hacer pedido"))
        Dim id = Valor("SELECT idFactura FROM lcl_mesas WHERE id=" & Mesa(1), Bd)
        ' The expected number is the highest one used this year in the empty series, plus one.
        Dim siguiente = Valor("SELECT MAX(numero)+1 FROM ing_facturas WHERE YEAR(fecha)=YEAR(CURDATE()) AND serie=''", Bd)
        ' La cuenta la numera e imprime la caja: este terminal, cuyo servidor de datos es "localhost".
        Consulta("UPDATE ing_facturas SET imprimir=TRUE WHERE id=" & id, Bd)
        ' Setting the flag stands in for the request from another terminal. The wait lasts until
        ' this terminal's listener has printed the table's ticket.
        Assert.IsTrue(Esperar(Function() Impresos().Any(Function(t) t.Contains("Mesa: M2"))))

        ' The listener numbers the bill and clears imprimir, so the request is handled only once.
        Assert.AreEqual({siguiente, False}, Consulta("SELECT numero, imprimir FROM ing_facturas WHERE id=" & id, Bd).Rows(0).ItemArray)
        Assert.AreEqual("CUENTA", Valor("SELECT estado FROM lcl_mesas WHERE id=" & Mesa(1), Bd))
        Dim ticket = Impresos().Single()
        StringAssert.Contains("Informe: rptFactura", ticket)
        StringAssert.Contains("prmNumero = " & siguiente, ticket)
        ' 6,50 is 2,50 + 4,00, printed with a decimal comma.
        StringAssert.Contains("prmTotal = 6,50", ticket)
    End Sub
End Class
