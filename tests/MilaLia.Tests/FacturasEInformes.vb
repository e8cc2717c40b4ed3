' Facturas e informes: listado de ventas con su filtro, vista de la factura (reimpresión, cliente,
' devolución), histórico y Z, impresos y en PDF. Las ventas se hacen desde la pantalla principal en
' tres días de 2024 (bisiesto): 28/02 Luis en Terraza M1 9,00 en efectivo; 29/02 Marta en Comedor M2
' 8,00 con tarjeta, Luis en barra 2,50 en efectivo y Luis deja pendiente Comedor M3 (4,00, sin
' número); 01/03 Marta en Terraza M1 2,50 en efectivo.
<TestFixture, Apartment(Threading.ApartmentState.STA)>
Public Class FacturasEInformes
    ''' <summary>
    ''' Main form prepared once in setup and shared by every test in the fixture.
    ''' </summary>
    Private f As frmPrincipal
    ''' <summary>
    ''' Ids of the invoices created in setup, which the tests compare against listings and database
    ''' rows.
    ''' </summary>
    Private id28, idTarjeta, idBarra, id0103, idCliente As Integer
    Private ReadOnly carpetaPdf As String = Path.Combine(Carpeta, "pdf")

    <OneTimeSetUp>
    Public Sub VentasDeVariosDias()
        f = Preparar()
        ' Recreated empty so that the exported PDFs are only those from this run.
        If Directory.Exists(carpetaPdf) Then Directory.Delete(carpetaPdf, True)
        Directory.CreateDirectory(carpetaPdf)
        ' Sin email (NULL), como el cliente CLIENTES del primer arranque.
        idCliente = Insertar("INSERT INTO ing_clientes (nombrecomercial, nombre, apellido1, cif) VALUES ('Talleres Ruiz', 'Pedro', 'Ruiz', 'B11111111')")
        ' La fecha de trabajo es la que la pantalla principal toma al arrancar el programa ese día.
        Try
            ' The date label is what stamps each sale, so it is set before every day's sales.
            f.lbFecha.Text = "28/02/2024"
            ' Two of product 0 at 2,50 and one of product 1 at 4,00 make 2,50 + 2,50 + 4,00 =
            ' 9,00.
            id28 = Vender(Mesa(0), Personal(0), False, Producto(0), Producto(0), Producto(1))
            f.lbFecha.Text = "29/02/2024"
            idTarjeta = Vender(Mesa(1), Personal(1), True, Producto(1), Producto(1))
            ' Table 0 is the bar: a sale with no table.
            idBarra = Vender(0, Personal(0), False, Producto(0))
            ' Ordered but not charged. Whichever of the two button texts is present gets pressed,
            ' leaving the table pending without an invoice number.
            Pedir(f, Mesa(2), Personal(0), Producto(1))
            Pulsar(f.pnPersonal.Controls.OfType(Of Button).First(Function(b) b.Text = "Dejar Pendiente" OrElse b.Text = "Hacer pedido"))
            f.lbFecha.Text = "01/03/2024"
            id0103 = Vender(Mesa(0), Personal(1), False, Producto(0))
        Finally
            ' Put back to today even if a sale fails, so later tests sell on the current date.
            f.lbFecha.Text = Date.Now.ToShortDateString
        End Try
    End Sub

    Private Function Vender(mesa As Integer, personal As Integer, tarjeta As Boolean, ParamArray productos() As Integer) As Integer
        ' Returns the highest invoice id, taken to be the one this charge just created.
        Pedir(f, mesa, personal, productos)
        Cobrar(f, tarjeta)
        Return CInt(Valor("SELECT MAX(id) FROM ing_facturas", Bd))
    End Function

    ''' <summary>
    ''' Informes > Facturas (el año en curso) y una búsqueda de 2024, con persona si se da y, en el
    ''' orden dado, cada "año mes" de meses, que deja en su lugar las fechas que puso; accion usa
    ''' luego el listado, que se cierra al final si sigue abierto.
    ''' </summary>
    Private Sub ConListado(accion As Action(Of frmListadoVentas), Optional idPersonal As Integer = 0, Optional meses() As String = Nothing)
        ' Informes opens the sales listing. The menu is closed afterwards only if pressing
        ' Facturas did not already close it.
        Pantalla.AlAbrir(Of frmImformes)(Sub(i)
                                             Pulsar(i.btnFacturas)
                                             If Not i.IsDisposed Then Pulsar(i.btnCerrar)
                                         End Sub)
        Pantalla.AlAbrir(Of frmListadoVentas)(Sub(l)
                                                  Try
                                                      ' Buscar opens frmBuscarFactura, whose queued action
                                                      ' below fills in and accepts the search before
                                                      ' accion runs.
                                                      Pulsar(l.btnBuscar)
                                                      accion(l)
                                                  Finally
                                                      If Not l.IsDisposed Then Pulsar(l.btnCerrar)
                                                  End Try
                                              End Sub)
        Pantalla.AlAbrir(Of frmBuscarFactura)(Sub(b)
                                                  ' The year is set to 2024 even when no months are
                                                  ' given, because the listing otherwise shows the
                                                  ' current year.
                                                  b.udEjercicio.Value = 2024
                                                  b.txtPersonal.SelectedValue = idPersonal
                                                  b.txtMes.Focus()
                                                  ' Nothing gives zero iterations, so the search stays
                                                  ' at the whole year.
                                                  For m = 0 To If(meses?.Length, 0) - 1
                                                      ' "2024 Febrero" splits into the year from the first
                                                      ' four characters and the month name after the
                                                      ' space. The from-to fields it produces are written
                                                      ' back into the caller's array, for example
                                                      ' "01/02-29/02".
                                                      b.udEjercicio.Value = CInt(meses(m).Substring(0, 4))
                                                      b.txtMes.SelectedItem = meses(m).Substring(5)
                                                      meses(m) = b.txtDesdeFecha.Text & "-" & b.txtHastaFecha.Text
                                                  Next
                                                  ' The last month chosen is the one searched with.
                                                  ' With the second test's list that is February 2024,
                                                  ' which holds the sales of the 28th and 29th.
                                                  Pulsar(b.btnAceptar)
                                              End Sub)
        ' Clears earlier printouts so that Impresos afterwards only returns what this listing
        ' printed.
        BorrarImpresos()
        Pulsar(f.btnInformes)
    End Sub

    ''' <summary>
    ''' The first column of each row is the invoice id.
    ''' </summary>
    Private Function Ids(l As ListView) As String()
        Return l.Items.Cast(Of ListViewItem).Select(Function(i) i.Text).ToArray()
    End Function

    <Test>
    Public Sub ListadoDeVentasFiltraPorPersonaSumaImprimeYExporta()
        Dim pdf = Path.Combine(carpetaPdf, "listado.pdf")
        Dim vistas As String() = Nothing, totales = ""
        ConListado(Sub(l)
                       vistas = Ids(l.lvListado)
                       totales = l.lbEfectivo.Text & " " & l.lbTarjeta.Text & " " & l.lbTotal.Text
                       Pulsar(l.btnImprimir)
                       GuardarComo(l.btnPdf, l.sfdPdf, pdf)
                   End Sub, Personal(1))

        ' Filtered by the second person, only the card sale and the 01/03 sale remain.
        CollectionAssert.AreEqual({idTarjeta.ToString, id0103.ToString}, vistas)
        ' Cash 2,50 from 01/03, card 8,00, total 2,50 + 8,00 = 10,50.
        Assert.AreEqual("2,50 8,00 10,50", totales)
        Dim impreso = Impresos().Single()
        StringAssert.Contains("Informe: rptListadoFacturas", impreso)
        ' The report covers the whole of 2024, the year the search was left on.
        StringAssert.Contains("prmFechaDesde = 01/01/2024", impreso)
        StringAssert.Contains("prmFechaHasta = 31/12/2024", impreso)
        ' The exported PDF holds exactly the same report text as the printout.
        Assert.AreEqual(impreso, File.ReadAllText(pdf))
    End Sub

    <Test>
    Public Sub BuscarPorMesOTrimestreDaSusFechasConFebreroSegunElAño()
        ' 2025 is not a leap year, so its February ends on the 28th; the first quarter runs from
        ' 01/01 to 31/03.
        Dim meses = {"2025 Febrero", "2024 1º Trimestre", "2024 Febrero"}
        Dim vistas As String() = Nothing
        ConListado(Sub(l) vistas = Ids(l.lvListado), meses:=meses)

        CollectionAssert.AreEqual({"01/02-28/02", "01/01-31/03", "01/02-29/02"}, meses)
        ' Compared ignoring order, because only the last search, February 2024, decides the rows.
        CollectionAssert.AreEquivalent({id28.ToString, idTarjeta.ToString, idBarra.ToString}, vistas)
    End Sub

    <Test>
    Public Sub DesdeConfiguracionSeEliminaLaFacturaElegida()
        ' A fresh sale is deleted, so the ids shared with other tests stay intact.
        Dim id = Vender(Mesa(0), Personal(0), False, Producto(0))
        Dim quedan As String() = Nothing
        Pantalla.AlAbrir(Of frmListadoVentas)(Sub(l)
                                                  Elegir(l.lvListado, id)
                                                  Pulsar(l.btnEliminar)
                                                  quedan = Ids(l.lvListado)
                                                  Pulsar(l.btnCerrar)
                                              End Sub)
        ' Answers the deletion confirmation with Yes.
        Pantalla.AlAbrir(Of frmMensaje)(Sub(m) Pulsar(m.btnSi))
        ' The listing reached through Configuración is the one that offers btnEliminar.
        AbrirConfiguracion(Function(c) c.btnFacturas)

        CollectionAssert.DoesNotContain(quedan, id.ToString)
        ' Deleting the invoice also removes its lines.
        Assert.AreEqual(0, Valor("SELECT COUNT(*) FROM ing_facturas WHERE id=" & id, Bd))
        Assert.AreEqual(0, Valor("SELECT COUNT(*) FROM ing_facturaspartidas WHERE idfactura=" & id, Bd))
    End Sub

    <Test>
    Public Sub VistaDeFacturaPoneElClienteReimprimeDosCopiasYEnviaAlEmailDelClienteBuscado()
        Dim idMar = Insertar("INSERT INTO ing_clientes (nombrecomercial, nombre, cif, email) VALUES ('Catering Mar', 'Catering Mar SL', 'B33333333', 'mar@example.com')")
        Dim vista = "", email = ""
        ' btnFactura opens frmListadoClientes, and the action queued on 347 picks idCliente there.
        ' The client list queued on 339 is only added later, so it serves the email form's search.
        Pantalla.AlAbrir(Of frmVentaVista)(Sub(v)
                                               Pulsar(v.btnFactura)
                                               vista = v.lbTotal.Text & " " & v.lbNombreCliente.Text
                                               Pantalla.AlAbrir(Of frmEnviarEmail)(Sub(e)
                                                                                       Pantalla.AlAbrir(Of frmListadoClientes)(Sub(c) Elegir(c.lvListado, idMar, doble:=True))
                                                                                       Pulsar(e.btnBuscar)
                                                                                       email = e.txtEmail.Text
                                                                                       Pulsar(e.btnCerrar)
                                                                                   End Sub)
                                               ' btnEmail is pressed after queuing the email form's
                                               ' action, so that action finds the form already
                                               ' expected.
                                               Pulsar(v.btnEmail)
                                               Pulsar(v.btnImprimir)
                                           End Sub)
        Pantalla.AlAbrir(Of frmListadoClientes)(Sub(c) Elegir(c.lvListado, idCliente, doble:=True))
        ConListado(Sub(l) Elegir(l.lvListado, idBarra, doble:=True))

        ' The bar sale's total, next to the client's name and first surname.
        Assert.AreEqual("2,50 Pedro Ruiz", vista)
        Assert.AreEqual("mar@example.com", email)
        Assert.AreEqual(idCliente, Valor("SELECT idcliente FROM ing_facturas WHERE id=" & idBarra, Bd))
        Dim copias = Impresos()
        ' A single Imprimir from the invoice view produces two copies, both with the chosen
        ' client.
        Assert.AreEqual(2, copias.Count)
        Assert.That(copias, Has.All.Contains("Informe: rptFacturaDatos"))
        Assert.That(copias, Has.All.Contains("prmNombreCliente = Pedro Ruiz"))
    End Sub

    <Test>
    Public Sub DevolucionVuelveComoLineaNegativaConSuIvaYSeCobra()
        ' This runs on the invoice view of the 28/02 sale, opened by the double-click on 366.
        Pantalla.AlAbrir(Of frmVentaVista)(Sub(v) Pulsar(v.btnDevolucion))
        Pantalla.AlAbrir(Of frmDevolucion)(Sub(d)
                                               ' Returns one unit of product 0 from that sale.
                                               Elegir(d.lvNota, Producto(0))
                                               Pulsar(d.btnDevolver)
                                           End Sub)
        ConListado(Sub(l) Elegir(l.lvListado, id28, doble:=True))
        ' The return waits on the main screen, where choosing the person and charging creates its
        ' invoice.
        Pulsar(Boton(f.pnPersonal, Personal(0)))
        Cobrar(f)

        Dim id = Valor("SELECT MAX(id) FROM ing_facturas", Bd)
        ' One unit of product 0 returned: amount −2,50, already charged.
        Assert.AreEqual({-2.5, "COBRADO"}, Consulta("SELECT importe, estado FROM ing_facturas WHERE id=" & id, Bd).Rows(0).ItemArray)
        Dim linea = Consulta("SELECT idProducto, cantidad, total, iva, comentarios, tiempo FROM ing_facturaspartidas WHERE idfactura=" & id, Bd).Rows.Cast(Of DataRow).Single()
        ' The line keeps the product's 10 % VAT with quantity −1 and total −2,50.
        Assert.AreEqual({Producto(0), -1, -2.5, 10, "", 0}, linea.ItemArray)
    End Sub

    ''' <summary>Informes > Histórico con las fechas de 2024; accion lo usa y luego se cierra.</summary>
    Private Sub ConHistorico(accion As Action(Of frmListadoHistoricos))
        Pantalla.AlAbrir(Of frmImformes)(Sub(i)
                                             ' The history listing opens from Informes, and the
                                             ' menu is closed straight away.
                                             Pulsar(i.btnHistorico)
                                             Pulsar(i.btnCerrar)
                                         End Sub)
        Pantalla.AlAbrir(Of frmListadoHistoricos)(Sub(h)
                                                      Try
                                                          h.txtDesde.Text = "01/01/2024"
                                                          h.txtHasta.Text = "31/12/2024"
                                                          ' The report is loaded explicitly after the dates
                                                          ' are set, so it covers 2024.
                                                          h.cargarInforme()
                                                          accion(h)
                                                      Finally
                                                          Pulsar(h.btnCerrar)
                                                      End Try
                                                  End Sub)
        BorrarImpresos()
        Pulsar(f.btnInformes)
    End Sub

    <Test>
    Public Sub HistoricoSumaPorDiaImprimeYExporta()
        Dim pdf = Path.Combine(carpetaPdf, "historico.pdf")
        Dim dias As String() = Nothing, totales = "", desde = ""
        ' Una factura de 2023 con dos cobros que pasan de su importe: abrir el histórico no los borra.
        Dim id2023 = Insertar("INSERT INTO ing_facturas (fecha, numero, importe, estado) VALUES ('2023-06-01', 1, 10, 'COBRADO')")
        ' Both payments use the same invoice id through @p0, and together they add up to 12, more
        ' than its importe of 10.
        Insertar("INSERT INTO ing_facturascobros (idfactura, fecha, cobrado, formaCobro) VALUES (@p0, '2023-06-01', 6, 'EFECTIVO'), (@p0, '2023-06-01', 6, 'TARJETA')", id2023)
        ConHistorico(Sub(h)
                         ' Column 1 holds the day and column 5 its total.
                         dias = h.lvHistorico.Items.Cast(Of ListViewItem).Select(Function(i) i.SubItems(1).Text & " " & i.SubItems(5).Text).ToArray()
                         totales = h.lbEfectivo.Text & " " & h.lbTarjeta.Text & " " & h.lbTotal.Text
                         Pulsar(h.btnImprimirHistorial)
                         GuardarComo(h.btnFacturasPdf, h.sfdPdf, pdf)
                         ' Desde "280224" (día, mes y año con dos cifras) es el 28/02/2024.
                         h.txtDesde.Text = "280224"
                         ' The LostFocus handler turns the six digits into a date and reloads,
                         ' leaving 3 days.
                         Raton(h.txtDesde, "LostFocus")
                         desde = h.txtDesde.Text & " " & h.lvHistorico.Items.Count
                     End Sub)

        ' 29/02 adds card 8,00 and cash 2,50 = 10,50. The pending table has no invoice and is left
        ' out, as is the 2023 invoice.
        CollectionAssert.AreEqual({"28/02/2024 9,00", "29/02/2024 10,50", "01/03/2024 2,50"}, dias)
        ' Cash 9,00 + 2,50 + 2,50 = 14,00, card 8,00, total 22,00.
        Assert.AreEqual("14,00 8,00 22,00", totales)
        Assert.AreEqual("28/02/2024 3", desde)
        ' The 2023 invoice still has its two payments.
        Assert.AreEqual(2, Valor("SELECT COUNT(*) FROM ing_facturascobros WHERE idfactura=" & id2023, Bd))
        Dim impreso = Impresos().Single()
        StringAssert.Contains("Informe: rptListadoHistorico", impreso)
        StringAssert.Contains("prmTotal = 22,00", impreso)
        Assert.AreEqual(impreso, File.ReadAllText(pdf))
    End Sub

    <Test>
    Public Sub ZDelDiaEnSusCuatroFormasConSusTotalesImpresaYEnPdf()
        Dim totales As New List(Of String)
        Pantalla.AlAbrir(Of frmZ)(Sub(v)
                                      Try
                                          ' The items are copied first, so the loop is not
                                          ' affected by changing the selection.
                                          For Each tipo In v.txtTipo.Items.Cast(Of String).ToList()
                                              v.txtTipo.SelectedItem = tipo
                                              totales.Add(v.lvZ.Items.Count & ": " & v.lbEfectivo.Text & " " & v.lbTarjeta.Text & " " & v.lbTotal.Text)
                                              Pulsar(v.btnImprimirHistorial)
                                              ' Each PDF is named z1 to z4 after its position in
                                              ' the loop, so it can be matched to its printout
                                              ' below.
                                              GuardarComo(v.btnFacturasPdf, v.sfdPdf, Path.Combine(carpetaPdf, "z" & totales.Count & ".pdf"))
                                          Next
                                      Finally
                                          Pulsar(v.btnCerrar)
                                      End Try
                                  End Sub)
        ' The Z is opened from a row of the history listing; its totals show it is 29/02.
        ConHistorico(Sub(h) Elegir(h.lvHistorico, 1, doble:=True))

        ' Por persona y por productos cuentan también la mesa pendiente, que no tiene número.
        CollectionAssert.AreEqual({"2: 2,50 8,00 10,50", "2: 2,50 8,00 14,50", "2: 2,50 8,00 10,50", "2: 6,50 8,00 14,50"}, totales)
        Dim copias = Impresos()
        ' The first line of each printout is "Informe: name", and the order follows the items in
        ' txtTipo.
        CollectionAssert.AreEqual({"rptZVentasFacturas", "rptZVentasPersonal", "rptZVentasSalones", "rptZVentasProductos"},
                                  copias.Select(Function(t) t.Split({vbCr, vbLf}, StringSplitOptions.None)(0).Replace("Informe: ", "")))
        ' By products, cash includes the pending 4,00: 2,50 + 4,00 = 6,50, and the total is 14,50.
        StringAssert.Contains("prmTotal = 14,50", copias(3))
        StringAssert.Contains("prmEfectivo = 6,50", copias(3))
        For i = 0 To 3
            Assert.AreEqual(copias(i), File.ReadAllText(Path.Combine(carpetaPdf, "z" & (i + 1) & ".pdf")))
        Next
    End Sub
End Class
